Imports System.IO

Public Class MasterDataTests

    <Fact>
    Public Sub SavedMasterRowsAreReadBackAtTheNextStart()
        StartProgram()
        Dim users As DataTable = ModuleMasterDataManage.GetUserIdMaster()
        ' The user row is added to the table the master gives, and the whole table goes back
        ' through the update.
        users.Rows.Add("M001", "Master")
        Assert.True(ModuleMasterDataManage.UpdateUserIdMaster(users))
        Dim buildings As DataTable = ModuleMasterDataManage.GetBuildingTypeMaster()
        ' The first column is left without a value; only the keyword MT and name Mtou are looked
        ' up later.
        buildings.Rows.Add(DBNull.Value, "MT", "Mtou")
        ' Rows with keyword 固定 are the fixed rows the master puts in front (see the next test);
        ' only the other rows are handed to the update.
        For Each row As DataRow In buildings.Select("キーワード='固定'")
            buildings.Rows.Remove(row)
        Next
        Assert.True(ModuleMasterDataManage.UpdateBuildingTypeMaster(buildings))

        ' A second start rebuilds both modules, so the finds below see only what the two updates
        ' stored.
        StartProgram()
        Dim name As String = ""
        Assert.True(ModuleMasterDataManage.FindUserName("M001", name))
        Assert.Equal("Master", name)
        Assert.True(ModuleMasterDataManage.FindBuildingTypeNameByKeyword("MT", name))
        Assert.Equal("Mtou", name)
    End Sub

    <Fact>
    Public Sub TheKeywordListsHoldTheFixedRowsBeforeTheSavedOnes()
        StartProgram()
        Dim pipeUses As DataTable = ModuleMasterDataManage.GetPipeUseMaster()
        ' Rows whose keyword is not 固定 are the saved ones, so the rest are the fixed rows: 21 of
        ' them, and they come first, with 給水 at row 0.
        Dim saved As Integer = pipeUses.Select("キーワード<>'固定'").Length
        Assert.Equal(21, pipeUses.Rows.Count - saved)
        Assert.Equal("給水", pipeUses.Rows(0)("名称"))
        Dim name As String = ""
        ' A name is found by number as well; number 20 gives 空調ドレン.
        Assert.True(ModuleMasterDataManage.FindPipeUseNameByNo(20, name))
        Assert.Equal("空調ドレン", name)
        ' The shared keyword 固定 of the fixed rows does not find a name.
        Assert.False(ModuleMasterDataManage.FindPipeUseNameByKeyword("固定", name))
    End Sub

    <Fact>
    Public Sub TheMasterScreenRefusesADuplicateKeywordAndSavesTheRest()
        StartProgram()
        Using form As New FormResistMasterData(False), answers As New MessageAnswerer
            Dim grid As DataGridView = form.RoomTypeDataGridView
            Dim row As Integer = ShowEmptyRow(form, form.RoomTypeTabPage, grid)
            Type(grid, row, 0, "DUP")
            Type(grid, row, 1, "Dup")
            ' Idle lets the form put a new empty row under the one just filled, so row + 1 exists
            ' for the second DUP.
            Application.RaiseIdle(EventArgs.Empty)
            Type(grid, row + 1, 0, "DUP")
            ' The repeated keyword is refused with a message and the cell is left DBNull.
            Assert.Contains("キーワード[DUP]は既に登録されています。", answers.Messages)
            Assert.True(IsDBNull(grid.Rows(row + 1).Cells(0).Value))

            ' The save stores one DUP row; neither the refused row nor the empty last row reaches
            ' the master, as the IS NULL check after the restart shows.
            CallPrivate(form, "RoomTypeSaveButton_Click", form, EventArgs.Empty)
            Assert.Contains("保存しました。", answers.Messages)
            form.Close()
        End Using
        Try
            StartProgram()
            Dim rooms As DataTable = ModuleMasterDataManage.GetRoomTypeMaster()
            Assert.Single(rooms.Select("キーワード='DUP'"))
            Assert.Empty(rooms.Select("キーワード IS NULL"))
        Finally
            ' Master data outlives StartProgram, so an empty Clone (schema only) is saved to leave
            ' no room rows for other tests.
            ModuleMasterDataManage.UpdateRoomTypeMaster(ModuleMasterDataManage.GetRoomTypeMaster().Clone())
        End Try
    End Sub

    <Fact>
    Public Sub TheMasterScreenAsksForAClearedIdAndPutsItBack()
        StartProgram()
        Using form As New FormResistMasterData(False), answers As New MessageAnswerer
            Dim grid As DataGridView = form.UserIDDataGridView
            Dim row As Integer = ShowEmptyRow(form, form.UserIdTabPage, grid)
            Type(grid, row, 0, "U002")
            ' Idle after U002 is typed, as in the other test, before the cell is cleared.
            Application.RaiseIdle(EventArgs.Empty)
            ' Clearing the ID brings exactly one message and the cell goes back to U002.
            Type(grid, row, 0, "")
            Assert.Equal({"担当者IDは必ず設定して下さい。"}, answers.Messages)
            Assert.Equal("U002", grid.Rows(row).Cells(0).Value)
            form.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the master screen on a tab and gives the index of the grid's empty last row, which the
    ''' program keeps there in its idle time, while it waits for the user.
    ''' </summary>
    Private Function ShowEmptyRow(ByVal form As FormResistMasterData, ByVal tab As TabPage, ByVal grid As DataGridView) As Integer
        form.Show()
        form.TabControl1.SelectTab(tab)
        ' DoEvents lets the shown form load before Idle is raised for the grid on the selected
        ' tab.
        Application.DoEvents()
        Application.RaiseIdle(EventArgs.Empty)
        Return grid.RowCount - 1
    End Function

    ''' <summary>
    ''' Types a value into a grid cell and ends the edit, as the user does.
    ''' </summary>
    Private Sub Type(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        ' EndEdit commits the text through the grid's validating events, so the form's cell checks
        ' run as when the user leaves the cell.
        grid.BeginEdit(True)
        grid.EditingControl.Text = text
        grid.EndEdit()
    End Sub

    <Fact>
    Public Sub SystemSettingsAreWrittenAndReadAtTheNextStart()
        StartProgram()
        Dim folder As String = NewFolder()
        ' The settings file lives under MyDocuments, so the test removes what it leaves there in
        ' Finally.
        Dim settingsFile As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "MirumirukunSys", "SystemData", "SystemSetting.ssf")
        Try
            Assert.True(ModuleSystemSetting.UpdateSystemFile(folder & "td", folder & "rd", folder & "pd"))
            StartProgram()
            ' The directories are stored with a trailing backslash added: folder & "td" comes back
            ' as folder & "td\".
            Assert.Equal(folder & "td\", ModuleSystemSetting.TestDataDir)
            Assert.Equal(folder & "rd\", ModuleSystemSetting.ReportDataDir)
            Assert.Equal(folder & "pd\", ModuleSystemSetting.PictureDataDir)

            ' A settings file that cannot be written is reported as not saved.
            File.Delete(settingsFile)
            ' A directory at the file's path makes the write fail.
            Directory.CreateDirectory(settingsFile)
            Assert.False(ModuleSystemSetting.UpdateSystemFile(folder & "td", folder & "rd", folder & "pd"))
        Finally
            ' The directory and then any file are removed so later starts find no blocked settings
            ' path.
            If Directory.Exists(settingsFile) Then
                Directory.Delete(settingsFile)
            End If
            File.Delete(settingsFile)
        End Try
    End Sub

End Class

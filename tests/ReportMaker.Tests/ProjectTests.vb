Imports System.IO

Public Class ProjectTests

    ''' <summary>
    ''' Registers a project through its screen, as 新規登録 and 保存 do, in a report folder of its own.
    ''' </summary>
    Private Function RegisterProject(ByVal name As String) As DataTable
        ' ADD mode with no current name; the table returned is the form's ConstractionInfoTable
        ' after the save.
        Using form As New FormResistConstractionInfo(ModuleMasterDataManage.GetConstractionInfoMaster(), FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.ADD, ""), answers As New MessageAnswerer
            form.ConstNameTextBox.Text = name
            form.ConstCompanyTextBox.Text = "建設"
            CallPrivate(form, "SaveButton_Click", form, EventArgs.Empty)
            ' A single message, the save confirmation, shows no check refused the input.
            Assert.Equal({"保存しました。"}, answers.Messages)
            Return form.ConstractionInfoTable
        End Using
    End Function

    <Fact>
    Public Sub ANewProjectGetsItsFolderAndTheDefaultReportSettings()
        StartProgram()
        ' A new report folder per test keeps other tests' project folders out of this one.
        ModuleSystemSetting.ReportDataDir = NewFolder()
        RegisterProject("新工事")

        Dim settings As DataSet = ModuleMasterDataManage.GetReportSetting("新工事")
        ' The defaults hold six titles and one empty note.
        Assert.Equal(6, settings.Tables("タイトルテーブル").Rows.Count)
        Assert.Equal("", settings.Tables("備考テーブル").Rows(0)("備考"))
        ' Every combination of pipe use, material and joint type gets a ticked row: 2 uses, 3
        ' materials and 2 types would give 12 rows.
        Dim combinations As Integer = ModuleMasterDataManage.GetPipeUseMaster().Rows.Count * ModuleMasterDataManage.GetPipeMaterialMaster().Rows.Count * ModuleMasterDataManage.GetConnectTypeMaster().Rows.Count
        Assert.Equal(combinations, settings.Tables("配管用途テーブル").Select("配管材料選択=True").Length)
        ' The project's company is saved in the project master as well.
        Assert.Equal("建設", ModuleMasterDataManage.FindConstractionInfo("新工事").Rows(0)("工事会社"))
    End Sub

    <Fact>
    Public Sub AProjectWithoutANameIsNotSaved()
        StartProgram()
        Using form As New FormResistConstractionInfo(ModuleMasterDataManage.GetConstractionInfoMaster(), FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.ADD, ""), answers As New MessageAnswerer
            ' The name box is left empty, so the save is refused with one message.
            CallPrivate(form, "SaveButton_Click", form, EventArgs.Empty)
            Assert.Equal({"工事名称が入力されていません。"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub RenamingAProjectKeepsItsSavedReports()
        StartProgram()
        ModuleSystemSetting.ReportDataDir = NewFolder()
        Dim projects As DataTable = RegisterProject("旧名")
        ' A file in the old folder shows whether the rename moves the folder's content.
        File.WriteAllText(ModuleSystemSetting.ReportDataDir & "旧名/報告.rdt", "")

        Using form As New FormResistConstractionInfo(projects, FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.EDIT, "旧名"), answers As New MessageAnswerer
            form.ConstNameTextBox.Text = "新名"
            CallPrivate(form, "SaveButton_Click", form, EventArgs.Empty)
            Assert.Equal({"保存しました。"}, answers.Messages)
        End Using
        ' After the rename the report and the settings file 帳票設定マスタ.mdf sit under the new name and
        ' the old folder is gone.
        Assert.True(File.Exists(ModuleSystemSetting.ReportDataDir & "新名/報告.rdt"))
        Assert.True(File.Exists(ModuleSystemSetting.ReportDataDir & "新名/帳票設定マスタ.mdf"))
        Assert.False(Directory.Exists(ModuleSystemSetting.ReportDataDir & "旧名"))
    End Sub

    <Fact>
    Public Sub AFailedFolderStepLeavesTheProjectListAsItWas()
        StartProgram()
        ' The report folder lies under a file, so no project folder can be made there.
        Dim blocked As String = NewFolder() & "ファイル"
        File.WriteAllText(blocked, "")
        ' The / stands for the separator that ReportDataDir otherwise ends with.
        ModuleSystemSetting.ReportDataDir = blocked & "/"
        Using form As New FormResistConstractionInfo(ModuleMasterDataManage.GetConstractionInfoMaster(), FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.ADD, ""), answers As New MessageAnswerer
            form.ConstNameTextBox.Text = "失敗工事"
            CallPrivate(form, "SaveButton_Click", form, EventArgs.Empty)
            Assert.Equal({"工事情報フォルダの作成に失敗しました。"}, answers.Messages)
            ' The failed folder step leaves no row for the new project in the table.
            Assert.Empty(form.ConstractionInfoTable.Select("工事名称='失敗工事'"))
        End Using

        ' A rename whose folder cannot be moved keeps the saved name.
        ModuleSystemSetting.ReportDataDir = NewFolder()
        Dim projects As DataTable = RegisterProject("移動前")
        ' With its folder gone, the rename's folder move fails.
        Directory.Delete(ModuleSystemSetting.ReportDataDir & "移動前", True)
        Using form As New FormResistConstractionInfo(projects, FormResistConstractionInfo.CONSTRACTIONINFO_RESIST_MODE.EDIT, "移動前"), answers As New MessageAnswerer
            form.ConstNameTextBox.Text = "移動後"
            CallPrivate(form, "SaveButton_Click", form, EventArgs.Empty)
            Assert.Equal({"工事情報フォルダの変更に失敗しました。"}, answers.Messages)
            ' The table keeps the old name and gains no row for the new one.
            Assert.Single(form.ConstractionInfoTable.Select("工事名称='移動前'"))
            Assert.Empty(form.ConstractionInfoTable.Select("工事名称='移動後'"))
        End Using
    End Sub

    <Fact>
    Public Sub ANewPipeUseAndMaterialExtendEveryProjectsSettings()
        StartProgram()
        ModuleSystemSetting.ReportDataDir = NewFolder()
        RegisterProject("Koji.2")
        ' Row count of the settings before the new use and material are added.
        Dim before As Integer = ModuleMasterDataManage.GetReportSetting("Koji.2").Tables("配管用途テーブル").Rows.Count
        ' A folder without report settings is not a project's and is passed over.
        Directory.CreateDirectory(ModuleSystemSetting.ReportDataDir & "設定なし")

        Assert.True(ModuleMasterDataManage.AddNewPipeUse("新用途"))
        Assert.True(ModuleMasterDataManage.AddNewPipeMaterial("新材料"))

        Dim pipes As DataTable = ModuleMasterDataManage.GetReportSetting("Koji.2").Tables("配管用途テーブル")
        ' Materials here count the saved and the fixed ones; joint types only the fixed ones.
        Dim materials As Integer = ModuleMasterDataManage.GetPipeMaterialMaster().Rows.Count + ModuleMasterDataManage.GetFixedPipeMaterialMaster().Rows.Count
        Dim types As Integer = ModuleMasterDataManage.GetFixedConnectTypeMaster().Rows.Count
        ' The new use gets one row per material and joint type: 3 materials and 2 types give 6
        ' rows.
        Assert.Equal(materials * types, pipes.Select("配管用途='新用途'").Length)
        Assert.Equal(ModuleMasterDataManage.GetPipeUseMaster().Rows.Count * types, pipes.Select("配管材料='新材料'").Length)
        ' The total is the earlier count plus the rows of the new use and of the new material.
        Assert.Equal(before + materials * types + ModuleMasterDataManage.GetPipeUseMaster().Rows.Count * types, pipes.Rows.Count)
        ' The folder without settings gets no file written into it.
        Assert.Empty(Directory.GetFiles(ModuleSystemSetting.ReportDataDir & "設定なし"))
    End Sub

    <Fact>
    Public Sub ANewPipeUseIsSavedBeforeAnyReportFolderExists()
        StartProgram()
        ' The report folder does not exist, yet adding a use and a material still succeeds.
        ModuleSystemSetting.ReportDataDir = NewFolder() & "none/"
        Assert.True(ModuleMasterDataManage.AddNewPipeUse("新用途"))
        Assert.True(ModuleMasterDataManage.AddNewPipeMaterial("新材料"))
    End Sub

    <Fact>
    Public Sub TicksAfterAnotherPipeUseAreStoredUnderTheMaterialClicked()
        StartProgram()
        ModuleSystemSetting.ReportDataDir = NewFolder()
        RegisterProject("設定")
        Using form As New FormResistReportSetting("設定"), answers As New MessageAnswerer
            form.Show()
            Application.DoEvents()
            ' A material row is made current, then another pipe use is chosen.
            form.PipeMaterialDataGridView.CurrentCell = form.PipeMaterialDataGridView.Rows(2).Cells(1)
            form.PipeUseComboBox.SelectedIndex = 1
            ' Choosing another pipe use moves the current cell back to the first material row.
            Assert.Equal(0, form.PipeMaterialDataGridView.CurrentCell.RowIndex)

            ' Clicking the row that was current before shows that material's joint types again.
            form.PipeMaterialDataGridView.CurrentCell = form.PipeMaterialDataGridView.Rows(2).Cells(1)
            Dim material As String = form.PipeMaterialDataGridView.Rows(2).Cells("pm_name_column").Value
            ' The clicked row's material becomes the one the joint type ticks are kept under.
            Assert.Equal(material, GetPrivate(form, "m_SelectedPipeMaterial"))
            ' The first joint type is unticked for the material of row 2.
            form.ConnectTypeDataGridView.Rows(0).Cells("ct_select_column").Value = False
            CallPrivate(form, "SaveButton_Click", form, EventArgs.Empty)
        End Using

        Dim pipes As DataTable = ModuleMasterDataManage.GetReportSetting("設定").Tables("配管用途テーブル")
        Dim use As String = ModuleMasterDataManage.GetPipeUseMaster().Rows(1)("名称")
        Dim firstType As String = ModuleMasterDataManage.GetConnectTypeMaster().Rows(0)("名称")
        Dim material2 As String = ModuleMasterDataManage.GetPipeMaterialMaster().Rows(2)("名称")
        ' The saved settings hold no row for the unticked combination under material row 2.
        Assert.Empty(pipes.Select("配管用途='" & use & "' AND 配管材料='" & material2 & "' AND 接合種別='" & firstType & "'"))
        ' The same use and joint type under material row 0 still have their row, so the untick
        ' went only to the material clicked.
        Assert.Single(pipes.Select("配管用途='" & use & "' AND 配管材料='" & ModuleMasterDataManage.GetPipeMaterialMaster().Rows(0)("名称") & "' AND 接合種別='" & firstType & "'"))
    End Sub

End Class

Imports System.IO

Public Class ReportTests

    ''' <summary>
    ''' Test records saved with their graphs as 取込 does, then turned into report rows of a new
    ''' project by the selection screen, as 参照 does, all ticked.
    ''' </summary>
    Private Function ReportRows(ByVal ParamArray records() As String) As DataSet
        Dim drive As String = ""
        ' ReadCollector sets drive to the folder of the collector image.
        Dim tests As DataTable = ReadCollector(drive, records)
        Dim project As String = NewProject()
        Using import As New FormGetData
            ' The import form is used only for its AppendGraph on the rows and is disposed right
            ' after.
            CallPrivate(import, "AppendGraph", tests)
        End Using
        ' The test file sits in the drive folder; its path goes into the report rows as
        ' 試験データファイルパス.
        Dim path As String = drive & "試験.tdt"
        Assert.True(ModuleTestDataManager.Save(path, tests))
        Using form As New FormSelectReportData(project)
            form.Show()
            Application.DoEvents()
            CallPrivate(form, "ConvertTestDataToReportData", tests, path)
            Dim report As DataSet = GetPrivate(form, "m_ReportDataSet")
            ' Every row is ticked in 選択, so every record reaches the confirm screens.
            For Each row As DataRow In report.Tables("帳票データテーブル").Rows
                row("選択") = True
            Next
            ' Copy makes a deep copy, so the rows outlive the form disposed at End Using.
            Return report.Copy()
        End Using
    End Function

    ''' <summary>
    ''' Registers the project 報告工事 with the default report settings, in a report folder of its own.
    ''' </summary>
    Private Function NewProject() As String
        ModuleSystemSetting.ReportDataDir = NewFolder()
        Dim projects As DataTable = ModuleMasterDataManage.GetConstractionInfoMaster()
        ' The project master outlives each test, so the project is added only when absent.
        If projects.Select("工事名称='報告工事'").Length = 0 Then
            projects.Rows.Add("報告工事", "建設会社", "責任者", "試験会社", "試験責任者")
            ModuleMasterDataManage.UpdateConstractionInfoMaster(projects)
        End If
        ' Default settings are written each time, replacing any an earlier test changed.
        ModuleMasterDataManage.UpdateReportSetting("報告工事", ModuleMasterDataManage.GetDefaultReportSetting())
        Return "報告工事"
    End Function

    ''' <summary>
    ''' Shows the confirm screen, picks a title and presses 帳票表示; returns the preview's pages.
    ''' </summary>
    Private Function Preview(ByVal form As Form, Optional ByVal messages As List(Of String) = Nothing) As DataTable
        Using answers As New MessageAnswerer
            form.Show()
            Application.DoEvents()
            ' The user picks the first title of the project's settings.
            CType(form.Controls.Find("TitleComboBox", False)(0), ComboBox).SelectedIndex = 0
            CallPrivate(form, "DispReportButton_Click", form, EventArgs.Empty)
            ' Every preview warns first that the report data is not saved yet.
            Assert.Contains("帳票データが保存されていません。" & vbCrLf & "帳票表示後、データの保存を忘れないようご注意ください。", answers.Messages)
            If messages IsNot Nothing Then
                messages.AddRange(answers.Messages)
            End If
            ' Pages stays Nothing when no preview was shown, which the failure test relies on.
            Return answers.Pages
        End Using
    End Function

    <Fact>
    Public Sub ThePreviewShowsThePagesOfTheConfirmedRecords()
        Dim report As DataSet = ReportRows(WaterPressure, FullWater)
        Dim pages As DataTable
        Using form As New FormConfirmReportData_Room(report)
            pages = Preview(form)
        End Using

        ' Here each record is a page of its own.
        Assert.Equal(2, pages.Rows.Count)
        ' The 水圧 record's fields map as follows: building 1 shows as 店舗, room 機械室 goes to
        ' 帳票書式別データ1, and kind RA with serial 0123 gives RA0123.
        Dim water As DataRow = pages.Select("データ1_試験種別='水圧'")(0)
        Assert.Equal("室・系統別", water("帳票書式"))
        Assert.Equal("報告工事", water("工事名称"))
        Assert.Equal("水圧試験データシート", water("帳票タイトル"))
        Assert.Equal("店舗", water("棟・工区・建物用途"))
        Assert.Equal("機械室", water("帳票書式別データ1"))
        Assert.Equal("1/1", water("ページ"))
        Assert.Equal("2026/12/01 10:00", water("データ1_試験開始日時"))
        Assert.Equal("RA0123", water("データ1_試験器シリアル"))
        ' The graph is stored as image bytes that must load as an image.
        Assert.NotNull(Image.FromStream(New MemoryStream(CType(water("データ1_グラフ"), Byte()))))
    End Sub

    <Fact>
    Public Sub EachGroupFillsPagesOfFourRecords()
        Dim records As New List(Of String)
        ' Five 水圧 records in one pipe group, starting one minute apart.
        For minute As Integer = 1 To 5
            records.Add(WaterPressure.Replace("10:00:00", "10:0" & minute & ":00"))
        Next
        records.Add(FullWater)
        Dim report As DataSet = ReportRows(records.ToArray())
        Dim pages As DataTable
        Using form As New FormConfirmReportData_PipeUse(report)
            pages = Preview(form)
        End Using

        ' The group 中水 is the records' pipe=2; its pages are taken in ページ order.
        Dim pressurePages() As DataRow = pages.Select("帳票書式別データ1='中水'", "ページ")
        ' Five records at four per page make page 1/2 full and page 2/2 with one record, so slot 2
        ' of page 2 stays empty.
        Assert.Equal({"1/2", "2/2"}, pressurePages.Select(Function(page) CStr(page("ページ"))))
        Assert.False(IsDBNull(pressurePages(0)("データ4_試験種別")))
        Assert.False(IsDBNull(pressurePages(1)("データ1_試験種別")))
        Assert.True(IsDBNull(pressurePages(1)("データ2_試験種別")))
        ' The lone 満水 record with pipe 給水 takes one page.
        Assert.Single(pages.Select("帳票書式別データ1='給水'"))
    End Sub

    <Fact>
    Public Sub TheTimeCriterionAndResultTextsFollowTheTestKind()
        ' A run of 150 minutes starting at 11:00.
        Dim noCriterion As String = WaterPressure.Replace("index=0", "index=0").Replace("minutes=10", "minutes=150").Replace("10:00:00", "11:00:00")
        ' The first record is the 水圧 one with index=5.
        Dim report As DataSet = ReportRows(WaterPressure.Replace("index=0", "index=5"), FullWater, noCriterion)
        Dim pages As DataTable
        Using form As New FormConfirmReportData_Room(report)
            pages = Preview(form)
        End Using

        ' Every filled slot of every page, with its criterion and result texts.
        Dim slots = pages.Rows.Cast(Of DataRow)().SelectMany(Function(page) {1, 2, 3, 4}.Where(Function(slot) Not IsDBNull(page("データ" & slot & "_試験種別"))).Select(Function(slot) New With {.Criterion = CStr(page("データ" & slot & "_試験時間_判定基準")), .Result = CStr(page("データ" & slot & "_測定結果"))})).ToList()
        ' 10 minutes with index=5 gives 10分/-5.0%, and the samples 150..148 read 1.50/1.48.
        Assert.Contains(slots, Function(s) s.Criterion = "10分/-5.0%" AndAlso s.Result = "1.50/1.48")
        ' The 満水 record's 30 minutes give 30分/-1.0mm and the result -1.0.
        Assert.Contains(slots, Function(s) s.Criterion = "30分/-1.0mm" AndAlso s.Result = "-1.0")
        ' 150 minutes show as 2.5時間, with － for no criterion.
        Assert.Contains(slots, Function(s) s.Criterion = "2.5時間/－")
    End Sub

    <Fact>
    Public Sub AReportFileIsSavedSortedAndReadBack()
        Dim report As DataSet = ReportRows(WaterPressure, FullWater)
        Dim rows As DataTable = report.Tables("帳票データテーブル")
        ' The order is swapped and the second row's material changed, so after sorting the changed
        ' row comes first.
        rows.Rows(0)("表示順") = 2
        rows.Rows(1)("表示順") = 1
        rows.Rows(1)("配管材料") = "銅管"
        ModuleReportDataManager.SortReportTable(report)
        Dim path As String = NewFolder() & "報告.rdt"
        Assert.True(ModuleReportDataManager.Save(path, report))

        Dim saved As DataSet = Nothing
        ' Load fills saved through its ByRef argument.
        Assert.True(ModuleReportDataManager.Load(path, saved))
        Dim savedRows As DataTable = saved.Tables("帳票データテーブル")
        Assert.Equal({1, 2}, savedRows.Rows.Cast(Of DataRow)().Select(Function(row) CInt(row("表示順"))))
        Assert.Equal("銅管", savedRows.Rows(0)("配管材料"))
        ' The project information is stored in the report file as well.
        Assert.Equal("報告工事", saved.Tables("工事情報テーブル").Rows(0)("工事名称"))
    End Sub

    <Fact>
    Public Sub SavingMarksEveryRecordOfTheReportInItsTestDataFile()
        Dim report As DataSet = ReportRows(WaterPressure, FullWater)
        ' The 満水 record comes from a test data file of its own.
        Dim fullWaterRow As DataRow = report.Tables("帳票データテーブル").Select("試験種別='満水'")(0)
        Dim tests As New DataTable
        ' The 満水 record's test file is read and its 水圧 row removed, so the new file holds the 満水
        ' record alone.
        Assert.True(ModuleTestDataManager.Load(CStr(fullWaterRow("試験データファイルパス")), tests))
        tests.Rows.Remove(tests.Select("試験種別='水圧'")(0))
        Dim path As String = NewFolder() & "満水.tdt"
        Assert.True(ModuleTestDataManager.Save(path, tests))
        fullWaterRow("試験データファイルパス") = path
        ' The 水圧 record's file cannot be read, and is left as it is.
        Dim broken As String = NewFolder() & "壊れた.tdt"
        File.WriteAllText(broken, "壊れた")
        ' This unreadable file takes the place of the 水圧 record's file.
        report.Tables("帳票データテーブル").Select("試験種別='水圧'")(0)("試験データファイルパス") = broken

        Using form As New FormConfirmReportData_PipeUse(report)
            form.Show()
            Application.DoEvents()
            ' Only the 中水 record is shown while the markers are written.
            form.PipeUseComboBox.Text = "中水"
            ' The filter shows one row, yet the marker write covers every record of the report.
            Assert.Equal(1, form.DataGridView1.RowCount)
            CallPrivate(form, "WriteMakeReportMarker")
        End Using

        Assert.True(ModuleTestDataManager.Load(path, tests))
        ' The 満水 record is marked ○ in its 帳票 column.
        Assert.Equal("○", tests.Rows(0)("帳票"))
        ' The unreadable file is left unchanged while the readable one still gets its mark.
        Assert.Equal("壊れた", File.ReadAllText(broken))
    End Sub

    <Fact>
    Public Sub AReportThatCannotBeBuiltIsReportedAndNoneIsShown()
        Dim report As DataSet = ReportRows(WaterPressure, FullWater)
        Dim rows As DataTable = report.Tables("帳票データテーブル")
        ' A record without its start time cannot be put on a page.
        rows.Rows(0)("試験開始時刻") = DBNull.Value
        ' Each confirm screen gets its own copy, so one form's work does not reach the other.
        For Each form As Form In {New FormConfirmReportData_Room(report.Copy()), New FormConfirmReportData_PipeUse(report.Copy())}
            Dim messages As New List(Of String)
            Using form
                ' Preview returns Nothing because no preview was shown.
                Assert.Null(Preview(form, messages))
            End Using
            Assert.Contains("帳票イメージの作成に失敗しました。", messages)
            ' No message form remains set in FormMakingReportImageMessage.Form after the failure.
            Assert.Null(FormMakingReportImageMessage.Form)
        Next

        ' A record without its pipe use cannot be grouped, and no report leaves it out.
        rows.Rows(0)("試験開始時刻") = New DateTime(2026, 12, 1, 10, 0, 0)
        ' The start time is restored, so the pipe use is the only missing field.
        rows.Rows(1)("配管用途") = DBNull.Value
        Dim pipeMessages As New List(Of String)
        Using form As New FormConfirmReportData_PipeUse(report)
            Assert.Null(Preview(form, pipeMessages))
        End Using
        Assert.Contains("帳票イメージの作成に失敗しました。", pipeMessages)
    End Sub

    <Fact>
    Public Sub EditsAfterASaveAreUnsaved()
        Dim report As DataSet = ReportRows(WaterPressure, FullWater)
        ' Different notes, so moving between rows puts different text in NoteTextBox.
        report.Tables("帳票データテーブル").Rows(0)("備考") = "一"
        report.Tables("帳票データテーブル").Rows(1)("備考") = "二"
        Using form As New FormConfirmReportData_Room(report), answers As New MessageAnswerer
            form.Show()
            Application.DoEvents()
            Dim grid As DataGridView = form.DataGridView1
            ' As after 保存.
            SetPrivate(form, "m_SaveFlag", True)
            ' Showing another row's note is no edit.
            grid.CurrentCell = grid.Rows(1).Cells("Column1")
            grid.CurrentCell = grid.Rows(0).Cells("Column1")
            Assert.True(form.IsSave)
            ' Typing a note is an edit and clears the saved state.
            form.NoteTextBox.Text = "漏れなし"
            Assert.False(form.IsSave)

            SetPrivate(form, "m_SaveFlag", True)
            ' The selected row is deleted, which also counts as an edit.
            grid.Rows(0).Selected = True
            CallPrivate(form, "DeleteButton_Click", form, EventArgs.Empty)
            Assert.Equal(1, CType(GetPrivate(form, "m_ReportDataSet"), DataSet).Tables("帳票データテーブル").Rows.Count)
            Assert.False(form.IsSave)
        End Using
    End Sub

    <Fact>
    Public Sub ARecordThatCannotBeConvertedIsReported()
        Dim drive As String = ""
        Dim tests As DataTable = ReadCollector(drive, WaterPressure, FullWater)
        ' The second record has no user ID, so its conversion fails with one message.
        tests.Rows(1)("担当者ID") = DBNull.Value
        Using form As New FormSelectReportData(NewProject()), answers As New MessageAnswerer
            form.Show()
            Application.DoEvents()
            CallPrivate(form, "ConvertTestDataToReportData", tests, drive & "試験.tdt")
            Assert.Equal({"試験データファイルの読み込みに失敗しました。"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub TheCsvKeepsANoteWithACommaAndALineBreakInItsField()
        Dim report As DataSet = ReportRows(WaterPressure, FullWater)
        ' The note holds both a comma and a line break, which the CSV must quote to keep in one
        ' field.
        Dim note As String = "継手, 2箇所" & vbCrLf & "再試験"
        report.Tables("帳票データテーブル").Rows(0)("備考") = note
        For Each form As Form In {New FormConfirmReportData_Room(report.Copy()), New FormConfirmReportData_PipeUse(report.Copy())}
            Dim path As String = NewFolder() & "出力.csv"
            Using form
                ' FileName answers the save dialog with the path.
                Using answers As New MessageAnswerer With {.FileName = path}
                    form.Show()
                    Application.DoEvents()
                    CallPrivate(form, "OutputCsvButton_Click", form, EventArgs.Empty)
                    Assert.Equal({"保存しました。"}, answers.Messages)
                End Using
            End Using
            ' TextFieldParser reads quoted fields with commas and line breaks as one field; the
            ' file is read as Shift_JIS.
            Using parser As New FileIO.TextFieldParser(path, System.Text.Encoding.GetEncoding("shift_jis"))
                parser.SetDelimiters(",")
                Dim header() As String = parser.ReadFields()
                Dim records As New List(Of String())
                While Not parser.EndOfData
                    records.Add(parser.ReadFields())
                End While
                ' Two records despite the line break in the note show the field was quoted.
                Assert.Equal(2, records.Count)
                Assert.Equal(note, records(0)(Array.IndexOf(header, "備考")))
                ' The project name is the first column.
                Assert.Equal("報告工事", records(0)(0))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub NextWithNothingTickedIsRefused()
        StartProgram()
        Dim project As String = NewProject()
        Using form As New FormSelectReportData(project), answers As New MessageAnswerer
            form.Show()
            Application.DoEvents()
            ' Nothing has been converted on the new project, so no row is ticked and Next is
            ' refused.
            CallPrivate(form, "NextButton_Click", form, EventArgs.Empty)
            Assert.Equal({"帳票データが選択されていません。"}, answers.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub AJointCountWithAFractionIsRefused()
        Dim report As DataSet = ReportRows(WaterPressure)
        Using form As New FormConfirmReportData_Room(report), answers As New MessageAnswerer
            form.Show()
            Application.DoEvents()
            Dim grid As DataGridView = form.DataGridView1
            ' A fraction is typed into the joint count cell, Column8, and refused with a message.
            grid.CurrentCell = grid.Rows(0).Cells("Column8")
            grid.BeginEdit(True)
            grid.EditingControl.Text = "1.5"
            grid.EndEdit()
            Assert.Contains("入力されたデータが無効です。", answers.Messages)
        End Using
    End Sub

End Class

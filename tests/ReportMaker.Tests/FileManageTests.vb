''' <summary>
''' Checks that loading a saved test data file into the file screen lists its two rows, keeps the
''' path, shows the name without extension and clears a set deletion flag.
''' </summary>
Public Class FileManageTests

    <Fact>
    Public Sub OpeningAFileListsItsRowsAndForgetsEarlierDeletions()
        Dim drive As String = ""
        Dim path As String = NewFolder() & "試験.tdt"
        Assert.True(ModuleTestDataManager.Save(path, ReadCollector(drive, WaterPressure, FullWater)))

        Using form As New FormFileManage
            CallPrivate(form, "FormFileManage_Load", form, EventArgs.Empty)
            ' Set first, so its being False afterwards shows that LoadTestData resets it.
            SetPrivate(form, "m_DeleteFlag", True)
            CallPrivate(form, "LoadTestData", path)

            Assert.Equal(2, CType(GetPrivate(form, "m_TestDataTable"), DataTable).Rows.Count)
            Assert.Equal(path, GetPrivate(form, "m_SavePath"))
            Assert.Equal("試験", form.FileNameLabel.Text)
            Assert.False(CBool(GetPrivate(form, "m_DeleteFlag")))
        End Using
    End Sub

End Class

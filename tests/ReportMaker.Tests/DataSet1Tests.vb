''' <summary>
''' Checks that a new DataSet1 offers a ReportTable whose columns, read by name and through typed
''' row properties, give the same values.
''' </summary>
Public Class DataSet1Tests

    <Fact>
    Public Sub NewDataSetHoldsTheReportTableTheConfirmScreensFill()
        Dim report As New DataSet1
        Dim page As DataRow = report.Tables("ReportTable").NewRow()
        page.Item("帳票書式") = "室・系統別"
        page.Item("棟・工区・建物用途") = "A棟"
        page.Item("データ4_帳票書式別データ3") = "VP"
        page.Item("データ1_グラフ") = New Byte() {1, 2}
        report.Tables("ReportTable").Rows.Add(page)

        Assert.Equal("DataSet1", report.DataSetName)
        Assert.Same(report.ReportTable, report.Tables("ReportTable"))
        ' Reading through the typed property checks that it maps to the column 棟・工区・建物用途.
        Assert.Equal("A棟", report.ReportTable(0)._棟_工区_建物用途)
        Assert.Equal("VP", report.ReportTable(0).データ4_帳票書式別データ3)
    End Sub

End Class

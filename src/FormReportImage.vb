''' <summary>
''' Preview window that shows CrystalReport1 filled from this form's own copy of the report data.
''' </summary>
Public Class FormReportImage

    ''' <summary>
    ''' Each form owns this dataset; a caller's dataset is merged into it and never bound directly.
    ''' </summary>
    Private m_ReportDataSet As New DataSet1

    '***********************************************************************************
    'FUNCTION_NAME           : FormReportImage
    'FUNCTION_MJ_NAME        : 初期化処理
    'PARAMETER               : ByRef report_dataset - レポート作成用データセット
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/04/27 新規
    '***********************************************************************************
    Public Sub New(ByRef report_dataset As DataSet1)

        MyBase.New()

        Call Me.InitializeComponent()

        ' Cleared first so rows from an earlier call cannot remain next to the new ones.
        m_ReportDataSet.Clear()
        m_ReportDataSet.Merge(report_dataset)
        ' The form stays hidden until the caller shows it.
        Me.Visible = False
    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : FormReportImage
    'FUNCTION_MJ_NAME        : 初期化処理
    'PARAMETER               : 
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/05/10 新規
    '***********************************************************************************
    Public Sub New()

        ' Leaves the dataset empty; call SetReportData before the report is meant to show any
        ' rows.
        MyBase.New()

        Call Me.InitializeComponent()

    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : FormReportImage_Load
    'FUNCTION_MJ_NAME        : 帳票プレビューウィンドウロード処理
    'PARAMETER               : ByVal sender, ByVal e
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/04/27 新規
    '***********************************************************************************
    Private Sub FormReportImage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' A fresh report instance, bound to the form's own dataset, replaces the one set in the
        ' designer.
        Dim rpt As New CrystalReport1

        rpt.SetDataSource(m_ReportDataSet)
        CrystalReportViewer1.ReportSource = rpt
        CrystalReportViewer1.RefreshReport()
    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : ReturnButton_Click
    'FUNCTION_MJ_NAME        : 戻るボタン 押下処理
    'PARAMETER               : ByVal sender, ByVal e
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/04/27 新規
    '***********************************************************************************
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click

        Call Me.Close()
    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : SetReportData
    'FUNCTION_MJ_NAME        : 帳票データセット設定
    'PARAMETER               : ByRef report_dataset - 帳票データセット
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/05/10 新規
    '***********************************************************************************
    Public Sub SetReportData(ByRef report_dataset As DataSet1)
        m_ReportDataSet.Clear()
        m_ReportDataSet.Merge(report_dataset)
        ' The report was bound to this same dataset object in Load, so replacing its contents and
        ' refreshing is enough.
        CrystalReportViewer1.RefreshReport()
    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : FormReportImage_Shown
    'FUNCTION_MJ_NAME        : フォーム表示完了後処理
    'PARAMETER               : ByVal sender, ByVal e
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/05/10 新規
    '***********************************************************************************
    Private Sub FormReportImage_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Going to the last page first makes the viewer run through the whole report before it
        ' comes back, so the preview opens on page one.
        CrystalReportViewer1.ShowLastPage()
        CrystalReportViewer1.ShowFirstPage()

    End Sub

End Class

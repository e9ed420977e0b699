' Stand-in for the Crystal Reports viewer (a renderer that cannot be had here): it shows the
' rows of its report's data source in a read-only grid, one row a page, images shown as images.
Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None
        GroupTree
        ParameterPanel
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private WithEvents m_Grid As New DataGridView
        Private ReadOnly m_EmptyImage As New System.Drawing.Bitmap(1, 1)

        Public Property ActiveViewIndex As Integer
        Public Property ReportSource As Object
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowExportButton As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ShowParameterPanelButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True
        Public Property ToolPanelView As ToolPanelViewType

        Public Sub New()
            m_Grid.Dock = DockStyle.Fill
            m_Grid.ReadOnly = True
            m_Grid.AllowUserToAddRows = False
            m_Grid.AllowUserToDeleteRows = False
            m_Grid.RowTemplate.Height = 120
            Controls.Add(m_Grid)
        End Sub

        ''' <summary>
        ''' Shows the first table of the report's data source, one row a page.
        ''' </summary>
        Public Sub RefreshReport()
            Dim source As Object = ReportSource
            If TypeOf source Is CrystalDecisions.CrystalReports.Engine.ReportDocument Then
                source = DirectCast(source, CrystalDecisions.CrystalReports.Engine.ReportDocument).DataSource
            End If
            If TypeOf source Is DataSet AndAlso DirectCast(source, DataSet).Tables.Count > 0 Then
                source = DirectCast(source, DataSet).Tables(0)
            End If
            m_Grid.DataSource = Nothing
            m_Grid.Columns.Clear()
            Dim table As DataTable = TryCast(source, DataTable)
            If table Is Nothing Then
                Return
            End If
            ' One column a field, named before the grid is bound; byte arrays are images.
            m_Grid.AutoGenerateColumns = False
            For Each field As DataColumn In table.Columns
                Dim column As DataGridViewColumn
                If field.DataType Is GetType(Byte()) Then
                    column = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom, .Width = 200}
                Else
                    column = New DataGridViewTextBoxColumn
                End If
                column.Name = field.ColumnName
                column.HeaderText = field.ColumnName
                column.DataPropertyName = field.ColumnName
                m_Grid.Columns.Add(column)
            Next
            m_Grid.DataSource = table
        End Sub

        Public Sub ShowFirstPage()
            ShowPage(0)
        End Sub

        Public Sub ShowLastPage()
            ShowPage(m_Grid.Rows.Count - 1)
        End Sub

        Private Sub ShowPage(ByVal index As Integer)
            If index >= 0 AndAlso index < m_Grid.Rows.Count AndAlso m_Grid.Columns.Count > 0 Then
                m_Grid.CurrentCell = m_Grid.Rows(index).Cells(0)
            End If
        End Sub

        Private Sub m_Grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles m_Grid.CellFormatting
            If TypeOf e.Value Is Byte() Then
                e.Value = System.Drawing.Image.FromStream(New IO.MemoryStream(DirectCast(e.Value, Byte())))
                e.FormattingApplied = True
            ElseIf TypeOf e.Value Is DBNull AndAlso TypeOf m_Grid.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
                ' An empty photo or graph slot is an empty cell (Mono paints Nothing as a missing image).
                e.Value = m_EmptyImage
                e.FormattingApplied = True
            End If
        End Sub

        ' A byte array that holds no image stays blank instead of raising an error.
        Private Sub m_Grid_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles m_Grid.DataError
            e.ThrowException = False
        End Sub

    End Class

End Namespace

' Stand-in for the Crystal Reports engine (a renderer that cannot be had here): a report
' document only keeps the data source it is given, for the stand-in viewer to show.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private m_DataSource As Object

        Public ReadOnly Property DataSource() As Object
            Get
                Return m_DataSource
            End Get
        End Property

        Public Sub SetDataSource(ByVal dataSource As Object)
            m_DataSource = dataSource
        End Sub

    End Class

End Namespace

''' <summary>
''' 試験報告書の帳票
''' </summary>
Public Class CrystalReport1
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class

''' <summary>
''' Answers the message boxes the program shows while a test runs, as a user would, and keeps
''' their texts; it also closes the report preview and keeps its pages, and answers a file dialog
''' with FileName. Under Mono a message box is a form of its own type, MessageBoxForm, and a file
''' dialog shows a DialogForm.
''' </summary>
Public Class MessageAnswerer
    Implements IDisposable

    Private WithEvents m_Timer As New Timer With {.Interval = 20}
    Private ReadOnly m_Answer As DialogResult

    Public ReadOnly Property Messages As New List(Of String)

    ''' <summary>
    ''' The pages (ReportTable rows) of the last preview that was shown.
    ''' </summary>
    Public Property Pages As DataTable

    ''' <summary>
    ''' The path typed into a file dialog before its Save or Open button is pressed.
    ''' </summary>
    Public Property FileName As String

    ''' <param name="answer">The answer to a question; a box with only OK is answered OK.</param>
    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.Yes)
        m_Answer = answer
        m_Timer.Start()
    End Sub

    Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
            Messages.Add(CStr(GetPrivate(box, "msgbox_text")))
            box.DialogResult = If(CType(GetPrivate(box, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.OK, DialogResult.OK, m_Answer)
        Next
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible).ToList()
            Dim owner As Object = GetPrivate(dialog, "owner")
            CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(owner), ComboBox).Text = FileName
            CType(GetType(FileDialog).GetField("openSaveButton", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(owner), Button).PerformClick()
        Next
        For Each preview As FormReportImage In Application.OpenForms.OfType(Of FormReportImage)().Where(Function(f) f.Visible).ToList()
            Pages = CType(GetPrivate(preview, "m_ReportDataSet"), DataSet1).ReportTable.Copy()
            preview.Close()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub

End Class

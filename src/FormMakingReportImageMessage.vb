''' <summary>
''' Keeps one shared instance of this message window for the whole application, reached only through
''' shared methods. ShowSplash creates and shows the window on first use, or reuses the existing one
''' and makes it visible again. ChangeMessage replaces the label text of the current instance.
''' HideSplash only hides the window and keeps it for reuse, while CloseSplash closes it and clears
''' the reference so the next ShowSplash builds a new one. ShowSplash and ChangeMessage call
''' DoEvents so the change paints while the caller keeps the UI thread busy.
''' </summary>
Public Class FormMakingReportImageMessage

    ''' <summary>
    ''' Nothing means no window exists yet or the last one was closed by CloseSplash.
    ''' </summary>
    Private Shared _form As FormMakingReportImageMessage = Nothing

    '***********************************************************************************
    'FUNCTION_NAME           : Form
    'FUNCTION_MJ_NAME        : フォーム プロパティ
    'PARAMETER               : 
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/04/30 新規
    '***********************************************************************************
    Public Shared ReadOnly Property Form() As FormMakingReportImageMessage
        Get
            ' Returns Nothing before the first ShowSplash and after CloseSplash, so callers must
            ' check it before use.
            Return _form
        End Get
    End Property


    '***********************************************************************************
    'FUNCTION_NAME           : ShowSplash
    'FUNCTION_MJ_NAME        : システムコール
    'PARAMETER               : タイトル文字列, 内容文字列
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/04/30 新規
    '***********************************************************************************
    Public Shared Sub ShowSplash(ByVal title As String, ByVal msg As String)

        If _form Is Nothing Then
            _form = New FormMakingReportImageMessage()
            _form.StartPosition = FormStartPosition.CenterScreen
            _form.Text = title
            _form.Label1.Text = msg
            _form.Show()
        Else
            ' When the window is reused, the title argument is ignored and the old title stays
            ' until CloseSplash forces a new window.
            _form.Label1.Text = msg
            _form.Visible = True
        End If

        ' Processes pending window messages so the new window and label repaint before the caller
        ' starts long-running work.
        Application.DoEvents()


    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : ShowSplash
    'FUNCTION_MJ_NAME        : システムコール
    'PARAMETER               : 
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/05/12 新規
    '***********************************************************************************
    Public Shared Sub ShowSplash()

        If IsNothing(_form) Then
            _form = New FormMakingReportImageMessage()
            _form.StartPosition = FormStartPosition.CenterScreen
            ' No title or message is set here, so a new window keeps the text its designer
            ' initialisation gave it.
            _form.Show()
        Else
            _form.Visible = True
        End If

        Application.DoEvents()


    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : CloseSplash
    'FUNCTION_MJ_NAME        : 
    'PARAMETER               : 
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/04/30 新規
    '***********************************************************************************
    Public Shared Sub CloseSplash()
        If Not IsNothing(_form) Then
            _form.Close()
            ' Clearing the reference after Close means a later ShowSplash creates a fresh window
            ' instead of using the closed one.
            _form = Nothing
        End If
    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : HideSplash
    'FUNCTION_MJ_NAME        : 
    'PARAMETER               : 
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/05/12 新規
    '***********************************************************************************
    Public Shared Sub HideSplash()
        If Not IsNothing(_form) Then
            ' The instance and its current message are kept, so a following ShowSplash without
            ' arguments shows the same text again.
            _form.Visible = False
        End If
    End Sub

    '***********************************************************************************
    'FUNCTION_NAME           : ChangeMessage
    'FUNCTION_MJ_NAME        : 
    'PARAMETER               : 
    'RETURN_CODE             : 
    'AMENDMENT HISTORY       : 2010/05/18 新規
    '***********************************************************************************
    Public Shared Sub ChangeMessage(ByVal msg As String)
        If Not IsNothing(_form) Then
            ' The call is ignored when no window exists, for example before ShowSplash or after
            ' CloseSplash.
            _form.Label1.Text = msg
            Application.DoEvents()
        End If
    End Sub
End Class

''' <summary>
''' Asks the user what to do with a test data file that already exists: append, overwrite or cancel.
''' The append and overwrite buttons both close with OK and differ only in the flag they set. A
''' caller should read IsAppend only after ShowDialog returns OK.
''' </summary>
Public Class FormSelectAppendUpdate

    '追記・上書きフラグ
    Private m_AppendFlag As Boolean

    '画面初期化
    Public Sub New(ByVal filename As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'ラベルにテキストファイル名を設定する
        Me.Label1.Text = "試験データファイル[" & filename & "]は既に存在します。" & vbCrLf & "追記・上書き・キャンセルを選択して下さい。"
    End Sub

    '追記ボタン
    Private Sub AppendButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppendButton.Click

        '追記フラグをON
        Me.m_AppendFlag = True

        'Okで戻す。
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    '上書きボタン
    Private Sub OverWriteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverWriteButton.Click

        '追記フラグをOFF
        Me.m_AppendFlag = False

        'Okで戻す。
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    'キャンセルボタン
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        ' Cancel does not touch m_AppendFlag, so IsAppend still holds its previous value (False if
        ' no button set it).
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    '追記フラグ
    Public ReadOnly Property IsAppend() As Boolean
        Get
            Return Me.m_AppendFlag
        End Get
    End Property

End Class

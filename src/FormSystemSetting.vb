' Lets the user view and change three folder paths (test data, report print data and photos),
' loading them from TestDataDir, ReportDataDir and PictureDataDir when the form opens. Each browse
' button opens a folder dialog that starts at its text box's current value and writes the chosen
' path back only on OK. Saving checks each path's root in turn, creates any missing folders, then
' passes the three paths to UpdateSystemFile. The form closes only if all of these steps succeed,
' and ReturnButton closes it without calling UpdateSystemFile.
Option Explicit On
Imports System.IO

Public Class FormSystemSetting

    ''' <summary>
    ''' 初期化
    ''' </summary>
    Private Sub FormSystemSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Until Save, the edited paths live only in these text boxes; nothing here assigns the
        ' three loaded values.
        TestDataDirTextBox.Text = TestDataDir
        ReportDataDirTextBox.Text = ReportDataDir
        PictureDataTextBox.Text = PictureDataDir
    End Sub

    ''' <summary>
    ''' データファイル保存フォルダ選択
    ''' </summary>
    Private Sub TestDataReferButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestDataReferButton.Click
        Dim diaDir As New FolderBrowserDialog()

        diaDir.Description = "フォルダを指定してください。"
        diaDir.RootFolder = Environment.SpecialFolder.Desktop
        ' Starting the dialog at the current text lets the user adjust the existing folder instead
        ' of browsing from the desktop.
        diaDir.SelectedPath = TestDataDirTextBox.Text
        diaDir.ShowNewFolderButton = True

        ' Cancel leaves the text box unchanged.
        If diaDir.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TestDataDirTextBox.Text = diaDir.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' 帳票印刷データファイル保存フォルダ選択
    ''' </summary>
    Private Sub ReportDataReferButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportDataReferButton.Click
        Dim diaDir As New FolderBrowserDialog()

        diaDir.Description = "フォルダを指定してください。"
        diaDir.RootFolder = Environment.SpecialFolder.Desktop
        diaDir.SelectedPath = ReportDataDirTextBox.Text
        diaDir.ShowNewFolderButton = True

        If diaDir.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ReportDataDirTextBox.Text = diaDir.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' 写真フォルダ選択
    ''' </summary>
    Private Sub PictureDataReferButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureDataReferButton.Click
        Dim diaDir As New FolderBrowserDialog()

        diaDir.Description = "フォルダを指定してください。"
        diaDir.RootFolder = Environment.SpecialFolder.Desktop
        diaDir.SelectedPath = PictureDataTextBox.Text
        diaDir.ShowNewFolderButton = True

        If diaDir.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            PictureDataTextBox.Text = diaDir.SelectedPath
        End If
    End Sub


    ''' <summary>
    ''' システム環境設定をシステムファイルに保存する。
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim driveName As String

        'パス指定が異常な場合、メッセージを出す
        Try
            ' GetPathRoot returns "" for a relative path such as "data\test", so only rooted paths
            ' pass. For example, "D:\work\test" yields "D:\", which is then checked with
            ' Directory.Exists so that a missing drive is reported before any folder is created.
            ' An exception from a malformed string lands in the Catch and shows the same
            ' bad-string message.
            driveName = Path.GetPathRoot(TestDataDirTextBox.Text)

            If driveName = "" Then
                MessageBox.Show("試験データファイル保存先に異常な文字列が設定されています。")
                Return
            ElseIf Not IO.Directory.Exists(driveName) Then
                MessageBox.Show("試験データファイル保存先のドライブ[" & driveName & "]が存在しません。")
                Return
            End If

        Catch ex As Exception
            MessageBox.Show("試験データファイル保存先に異常な文字列が設定されています。")
            Return
        End Try

        Try
            ' The paths are checked in a fixed order, and the first failure returns, so the user
            ' sees one message at a time.
            driveName = Path.GetPathRoot(ReportDataDirTextBox.Text)

            If driveName = "" Then
                MessageBox.Show("帳票データファイル保存先に異常な文字列が設定されています。")
                Return
            ElseIf Not IO.Directory.Exists(driveName) Then
                MessageBox.Show("帳票データファイル保存先のドライブ[" & driveName & "]が存在しません。")
                Return
            End If

        Catch ex As Exception
            MessageBox.Show("帳票データファイル保存先に異常な文字列が設定されています。")
            Return
        End Try

        Try
            driveName = Path.GetPathRoot(PictureDataTextBox.Text)

            If driveName = "" Then
                MessageBox.Show("写真フォルダに異常な文字列が設定されています。")
                Return
            ElseIf Not IO.Directory.Exists(driveName) Then
                MessageBox.Show("写真フォルダのドライブ[" & driveName & "]が存在しません。")
                Return
            End If

        Catch ex As Exception
            MessageBox.Show("写真フォルダに異常な文字列が設定されています。")
            Return
        End Try

        ' Folders are created only after all three roots pass, so a bad later path never leaves
        ' earlier folders created.
        Try
            'データフォルダが存在しない場合、新規で作成する
            If Not IO.Directory.Exists(TestDataDirTextBox.Text) Then
                ' CreateDirectory also creates any missing parent folders along the path.
                IO.Directory.CreateDirectory(TestDataDirTextBox.Text)
            End If

            If Not IO.Directory.Exists(ReportDataDirTextBox.Text) Then
                IO.Directory.CreateDirectory(ReportDataDirTextBox.Text)
            End If

            If Not IO.Directory.Exists(PictureDataTextBox.Text) Then
                IO.Directory.CreateDirectory(PictureDataTextBox.Text)
            End If

            'データフォルダ編集(失敗は下のCatchで知らせる)
            If UpdateSystemFile(TestDataDirTextBox.Text, ReportDataDirTextBox.Text, PictureDataTextBox.Text) = False Then
                ' Throwing routes a False result into the same Catch as a folder-creation failure,
                ' so both show the access-rights message.
                Throw New System.IO.IOException()
            End If

            MessageBox.Show("保存しました。")

        Catch ex As Exception
            MessageBox.Show("システム設定の保存に失敗しました。" & ControlChars.CrLf & _
                            "設定したパスへのアクセス権があるか調べて下さい。")
            ' Returning keeps the form open so the user can correct the paths and save again.
            Return
        End Try

        '終了
        Me.Close()

    End Sub

    ''' <summary>
    ''' 画面を閉じる
    ''' </summary>
    Private Sub ReturnButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnButton.Click
        '終了
        Me.Close()
    End Sub
End Class

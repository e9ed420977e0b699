'------------------------------------------------------------------------------
'機能：メインメニュー
'引数；なし
'------------------------------------------------------------------------------
Option Strict Off

Imports ReportMaker.ModuleMasterDataManage
Imports ReportMaker.ModuleSystemSetting

''' <summary>
''' Main menu form that launches each function of the inspection system. Hovering a menu button puts
''' a description in the information label, and leaving any button clears it. Each button and its
''' matching menu item share one click handler that hides the menu, shows one child form modally,
''' disposes it and shows the menu again. On load, system settings are initialised, the version is
''' displayed and master data is read. Once the form is shown, a background worker starts. Closing
''' the form asks for confirmation first.
''' </summary>
Public Class FormMainMenu

    ''' <summary>
    ''' One handler covers all six buttons, so the label is emptied whenever the pointer leaves any
    ''' of them.
    ''' </summary>
    Private Sub Button_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDataButton.MouseLeave, MainteDataButton.MouseLeave, MakeReportButton.MouseLeave, ResistMasterButton.MouseLeave, ManageFileButton.MouseLeave, EndButton.MouseLeave
        InfomationLabel.Text = ""
    End Sub


    ''' <summary>
    ''' Each hover handler replaces the whole label text with lines joined by vbCrLf, so the label
    ''' shows one description at a time.
    ''' </summary>
    Private Sub GetDataButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDataButton.MouseHover
        InfomationLabel.Text = "収集器データ取込" & vbCrLf & "収集器の試験データをパソコンに取り込みます。" & vbCrLf & "パソコンと収集器をUSBケーブルで接続してください。"
    End Sub

    Private Sub MainteDataButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainteDataButton.MouseHover
        InfomationLabel.Text = "収集器データ保守" & vbCrLf & "収集器の試験データの削除を行います。" & vbCrLf & "パソコンと収集器をUSBケーブルで接続してください。"
    End Sub

    Private Sub MakeReportButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeReportButton.MouseHover
        InfomationLabel.Text = "帳票作成・印刷" & vbCrLf & "収集器から取り込んだデータファイルから、帳票を作成する" & vbCrLf & "試験データを指定し、帳票を編集作成・印刷します。"
    End Sub

    Private Sub ResistMasterButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResistMasterButton.MouseHover
        InfomationLabel.Text = "マスタ登録" & vbCrLf & "担当者IDや帳票の作成に必要な各種データの登録を" & vbCrLf & "行います。"
    End Sub

    Private Sub ManageFileButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageFileButton.MouseHover
        InfomationLabel.Text = "試験データファイル管理" & vbCrLf & "収集器から取り込んだ試験データの編集や削除を行います。"
    End Sub

    Private Sub EndButton_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndButton.MouseHover
        InfomationLabel.Text = "終了" & vbCrLf & "水圧・満水検査システム「みるみるくん」を終了します。"
    End Sub

    Private Sub GetDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetDataButton.Click, GetDataToolStripMenuItem.Click
        ' The menu is hidden first so that only the child form is visible while it is open.
        Me.Visible = False
        Dim frm As New FormGetData
        ' ShowDialog blocks until the child form closes, so the next lines run only after the user
        ' finishes with it.
        frm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
        ' before the menu is shown again.
        frm.Dispose()
        Me.Visible = True
    End Sub

    ''収集器データ保守ボタンクリック
    Private Sub MainteDataButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainteDataButton.Click, MainteDataToolStripMenuItem.Click
        Me.Visible = False
        Dim frm As New FormMainteData
        frm.ShowDialog()
        frm.Dispose()
        Me.Visible = True
    End Sub

    ''帳票作成・印刷ボタンクリック
    Private Sub MakeReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeReportButton.Click, MakeReportToolStripMenuItem.Click
        Me.Visible = False
        Dim frm As New FormSelectConstraction
        frm.ShowDialog()
        frm.Dispose()
        Me.Visible = True
    End Sub

    ''マスタ登録ボタンクリック
    Private Sub ResistMasterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResistMasterButton.Click, ResistMasterToolStripMenuItem.Click
        Me.Visible = False
        ' The Boolean argument is passed to the master data form's constructor as False from this
        ' menu.
        Dim frm As New FormResistMasterData(False)
        frm.ShowDialog()
        frm.Dispose()
        Me.Visible = True
    End Sub


    ''ファイル管理ボタンクリック
    Private Sub ManageFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageFileButton.Click, ManageFileToolStripMenuItem.Click
        Me.Visible = False
        Dim frm As New FormFileManage
        frm.ShowDialog()
        frm.Dispose()
        Me.Visible = True
    End Sub

    Private Sub EndButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndButton.Click, EndToolStripMenuItem.Click
        ' Close raises FormClosing, so ending from the button or the menu item also goes through
        ' the confirmation in FormMainMenu_FormClosing.
        Me.Close()
    End Sub

    Private Sub SystemSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemSettingToolStripMenuItem.Click
        Me.Visible = False
        Dim frm As New FormSystemSetting
        frm.ShowDialog()
        frm.Dispose()
        Me.Visible = True
    End Sub

    Private Sub FormMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' System settings are initialised before anything else in Load, and master data is read
        ' last, after the version label is set.
        Call ModuleSystemSetting.Init()

        'バージョン表示
        Dim versionInfo As System.Diagnostics.FileVersionInfo
        '実行するアプリケーション/DLLのパスを指定する 
        versionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo( _
            System.Reflection.Assembly.GetExecutingAssembly().Location)

        ' Minor and build parts are joined with no separator, for example 1, 2 and 3 give
        ' "Ver.1.23".
        VersionLabel.Text = String.Format("Ver.{0}.{1}{2}", versionInfo.ProductMajorPart, versionInfo.ProductMinorPart, versionInfo.ProductBuildPart)

        'マスタデータ読み込み
        Call ModuleMasterDataManage.Init()

    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on the worker thread and creates a FormReportImage instance that is neither shown
        ' nor kept.
        Dim formRI As FormReportImage = New FormReportImage()

    End Sub


    Private Sub FormMainMenu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Started from Shown rather than Load, so the work begins only after the menu has first
        ' been displayed.
        BackgroundWorker1.RunWorkerAsync()

    End Sub

    Private Sub FormMainMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Any close, including the title-bar button, shows this Yes/No prompt. Answering No sets
        ' Cancel so the form stays open, and Yes lets the close continue.
        If MessageBox.Show("水圧・満水検査システム「みるみるくん」を終了しますか？", _
                           "確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            'CancelEventArgsのCancelプロパティをTrueにすると、
            '閉じる処理が中止される
            e.Cancel = True
        End If

    End Sub
End Class

''' <summary>
''' Adds, copies or edits one row of a project information table and keeps a per-project folder
''' under ModuleSystemSetting.ReportDataDir in step with that row's 工事名称. The constructor copies the
''' caller's table, sets the mode and, for COPY and EDIT, fills the five text boxes.
''' SaveButton_Click checks the name, then creates, copies or moves the folder. It changes the
''' working table and writes it through ModuleMasterDataManage.UpdateConstractionInfoMaster. The
''' m_Original fields hold the last saved values; the report settings button and form closing
''' compare them with the text boxes to detect unsaved edits, and the caller reads the result back
''' through ConstractionInfoTable.
''' </summary>
Public Class FormResistConstractionInfo
    ''' <summary>
    ''' Working copy of the caller's table, made in the constructor. Every lookup, insert and edit
    ''' in this form acts on it, and each completed save writes all of it back.
    ''' </summary>
    Private m_ConstractionInfoTable As DataTable

    ''' <summary>
    ''' Starts as ADD. A save in ADD, COPY or EDIT that changes the table switches it to EDIT2, so
    ''' later saves in the same dialog go through the final Else branch of SaveButton_Click.
    ''' </summary>
    Private m_Mode As CONSTRACTIONINFO_RESIST_MODE = CONSTRACTIONINFO_RESIST_MODE.ADD
    ''' <summary>
    ''' Name under which the current row and its folder are stored: the generated copy name in COPY,
    ''' the passed name in EDIT, and the saved name after each save. Renames start from it, and the
    ''' report settings dialog is opened for it.
    ''' </summary>
    Private m_SelectConstractionName As String = ""
    ''' <summary>
    ''' Set only in COPY mode. Its folder supplies the report settings file that Save copies.
    ''' </summary>
    Private m_SourceConstractionName As String = ""

    ''' <summary>
    ''' Snapshot of the five text boxes as last loaded or saved. It stays empty in ADD and COPY, so
    ''' in COPY the prefilled boxes count as unsaved until the first save.
    ''' </summary>
    Private m_OriginalConstName As String = ""
    Private m_OriginalConstCompany As String = ""
    Private m_OriginalConstChief As String = ""
    Private m_OriginalTestCompany As String = ""
    Private m_OriginalTestChief As String = ""

    ''' <summary>
    ''' The constructor fills the form only for COPY and EDIT, while ADD starts with empty boxes.
    ''' EDIT2 is handled by the final Else of SaveButton_Click, which differs from EDIT by falling
    ''' back to a new folder when the move fails.
    ''' </summary>
    Enum CONSTRACTIONINFO_RESIST_MODE
        ADD
        COPY
        EDIT
        EDIT2
    End Enum

    Public Sub New(ByRef datatable As DataTable, ByVal mode As CONSTRACTIONINFO_RESIST_MODE, ByVal const_name As String)
        InitializeComponent()

        ' Edits go to this copy, so the caller's table is unchanged if the dialog closes without
        ' saving. Saved changes are read back through ConstractionInfoTable.
        m_ConstractionInfoTable = datatable.Copy
        m_Mode = mode
        If m_Mode = CONSTRACTIONINFO_RESIST_MODE.COPY Then
            m_SourceConstractionName = const_name

            Dim new_const_name As String = ""
            Dim new_folder_name As String = ""
            Dim source_folder_name As String = ModuleSystemSetting.ReportDataDir & m_SourceConstractionName
            Dim counter As Integer = 0

            Dim loop_end_flag As Boolean = True
            ' Tries names until one has neither a folder nor a table row. Example: for source A,
            ' if a folder "A - コピー" already exists, counter becomes 1 and "A - コピー（1）" is tried
            ' next, then （2） and so on.
            While loop_end_flag
                new_const_name = m_SourceConstractionName & " - コピー"
                If counter > 0 Then
                    new_const_name = new_const_name & "（" & counter.ToString & "）"
                End If

                Dim temp_folder_name As String = ModuleSystemSetting.ReportDataDir & new_const_name
                If System.IO.Directory.Exists(temp_folder_name) Then
                    counter = counter + 1
                Else
                    ' Single quotes are doubled so the DataTable.Select filter reads the name as
                    ' one string literal. Every name lookup below escapes the same way.
                    Dim select_const_info_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & new_const_name.Replace("'", "''") & "'")
                    If select_const_info_rows.Count > 0 Then
                        counter = counter + 1
                    Else
                        m_SelectConstractionName = new_const_name
                        new_folder_name = temp_folder_name
                        loop_end_flag = False
                    End If
                End If

            End While


            ' The source row is found by the original name. The name box gets the generated name
            ' and the other four boxes take the source's values; if the source does not match
            ' exactly one row, the boxes stay empty.
            Dim select_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & m_SourceConstractionName.Replace("'", "''") & "'")
            If select_rows.Count = 1 Then
                Me.ConstNameTextBox.Text = m_SelectConstractionName
                Me.ConstCompanyTextBox.Text = CType(select_rows(0)("工事会社"), String)
                Me.ConstChiefTextBox.Text = CType(select_rows(0)("工事会社責任者"), String)
                Me.TestCompanyTextBox.Text = CType(select_rows(0)("試験会社"), String)
                Me.TestChiefTextBox.Text = CType(select_rows(0)("試験会社責任者"), String)

                m_OriginalConstName = ""
                m_OriginalConstCompany = ""
                m_OriginalConstChief = ""
                m_OriginalTestCompany = ""
                m_OriginalTestChief = ""
            End If
        ElseIf m_Mode = CONSTRACTIONINFO_RESIST_MODE.EDIT Then
            ' In EDIT the passed name is the saved name. The snapshot taken below equals the
            ' boxes, so the form opens with no unsaved changes.
            m_SelectConstractionName = const_name
            Dim select_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & m_SelectConstractionName.Replace("'", "''") & "'")
            If select_rows.Count = 1 Then
                Me.ConstNameTextBox.Text = CType(select_rows(0)("工事名称"), String)
                Me.ConstCompanyTextBox.Text = CType(select_rows(0)("工事会社"), String)
                Me.ConstChiefTextBox.Text = CType(select_rows(0)("工事会社責任者"), String)
                Me.TestCompanyTextBox.Text = CType(select_rows(0)("試験会社"), String)
                Me.TestChiefTextBox.Text = CType(select_rows(0)("試験会社責任者"), String)

                m_OriginalConstName = Me.ConstNameTextBox.Text
                m_OriginalConstCompany = Me.ConstCompanyTextBox.Text
                m_OriginalConstChief = Me.ConstChiefTextBox.Text
                m_OriginalTestCompany = Me.TestCompanyTextBox.Text
                m_OriginalTestChief = Me.TestChiefTextBox.Text
            End If
        End If
    End Sub

    Private Sub ReportSettingButton_Click(sender As Object, e As EventArgs) Handles ReportSettingButton.Click
        ' Settings belong to a saved row and folder, so the dialog is refused while any box
        ' differs from the snapshot.
        If (m_OriginalConstName <> Me.ConstNameTextBox.Text) Or _
           (m_OriginalConstCompany <> Me.ConstCompanyTextBox.Text) Or _
           (m_OriginalConstChief <> Me.ConstChiefTextBox.Text) Or _
           (m_OriginalTestCompany <> Me.TestCompanyTextBox.Text) Or _
           (m_OriginalTestChief <> Me.TestChiefTextBox.Text) Then

            'データが変更された場合
            MessageBox.Show("データを保存して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub

        End If
        ' An empty name that matches the empty snapshot means nothing has been saved yet, as in
        ' ADD before the first save.
        If Me.ConstNameTextBox.Text = "" Then
            'データが保存されていない場合
            MessageBox.Show("データを保存して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' Shown modally for the saved name and disposed once it returns.
        Dim dlg As New FormResistReportSetting(m_SelectConstractionName)
        dlg.ShowDialog()
        dlg.Dispose()
    End Sub

    Private Sub ReturnButton_Click(sender As Object, e As EventArgs) Handles ReturnButton.Click
        ' Closing raises FormClosing, which asks before unsaved edits are dropped.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the 配管用途テーブル of a project's report settings with one row for each combination of the
    ''' three masters' 名称 values, then writes the set back. It does this only when that table exists
    ''' and is empty. Example: 2 uses, 3 materials and 4 connect types give 24 rows.
    ''' </summary>
    Private Sub UpdateReportSetting(const_name As String)
        Dim ds As DataSet = ModuleMasterDataManage.GetReportSetting(const_name)

        Dim table_haikan_youto As New DataTable
        ' A master that cannot be read stays an empty table with no rows. The nested loops then
        ' add no rows.
        Try
            table_haikan_youto = ModuleMasterDataManage.GetPipeUseMaster()
        Catch

        End Try
        Dim table_haikan_zairyo As New DataTable

        Try
            table_haikan_zairyo = ModuleMasterDataManage.GetPipeMaterialMaster()
        Catch

        End Try

        Dim table_setsugou_shubetsu As New DataTable

        Try
            table_setsugou_shubetsu = ModuleMasterDataManage.GetConnectTypeMaster()
        Catch

        End Try

        ' A missing table gives Nothing, and a table that already has rows is left untouched.
        Dim table_haikan_youto_setting As DataTable = ds.Tables("配管用途テーブル")
        If Not IsNothing(table_haikan_youto_setting) Then
            If table_haikan_youto_setting.Rows.Count = 0 Then
                Dim row As DataRow = Nothing
                For Each youto_row As DataRow In table_haikan_youto.Rows
                    For Each zairyo_row As DataRow In table_haikan_zairyo.Rows
                        For Each setsugou_row As DataRow In table_setsugou_shubetsu.Rows
                            row = table_haikan_youto_setting.NewRow
                            row("配管用途") = youto_row("名称")
                            row("配管材料") = zairyo_row("名称")
                            row("接合種別") = setsugou_row("名称")
                            table_haikan_youto_setting.Rows.Add(row)
                        Next
                    Next
                Next
                ModuleMasterDataManage.UpdateReportSetting(const_name, ds)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each branch checks the name, changes the folder and the working table, then updates the mode
    ''' and the snapshot. Every Exit Sub happens before the working table or the snapshot change.
    ''' </summary>
    Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
        If Me.ConstNameTextBox.Text = "" Then
            MessageBox.Show("工事名称が入力されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' ADD checks the name against both the table and the report data folders, since either
        ' could already hold it.
        If m_Mode = CONSTRACTIONINFO_RESIST_MODE.ADD Then
            Dim select_const_info_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & Me.ConstNameTextBox.Text.Replace("'", "''") & "'")
            If select_const_info_rows.Count > 0 Then
                MessageBox.Show("工事名称[" & Me.ConstNameTextBox.Text & "]は既に登録されています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            Dim folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
            ' An existing folder of that name stops the save; the message asks the user to delete
            ' it or choose another name.
            If System.IO.Directory.Exists(folder_name) Then
                MessageBox.Show("帳票データフォルダにフォルダ[" & Me.ConstNameTextBox.Text & "]が既に存在します。" & vbCrLf &
                                "帳票データフォルダのフォルダ[" & Me.ConstNameTextBox.Text & "]を削除するか、工事名称を変更して下さい。", "確認",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If


            ' The row is added to the working table only after the folder and its settings are
            ' made. A failure below exits before the table, the master and the saved state change.
            Dim new_row As DataRow = m_ConstractionInfoTable.NewRow
            new_row("工事名称") = Me.ConstNameTextBox.Text
            new_row("工事会社") = Me.ConstCompanyTextBox.Text
            new_row("工事会社責任者") = Me.ConstChiefTextBox.Text
            new_row("試験会社") = Me.TestCompanyTextBox.Text
            new_row("試験会社責任者") = Me.TestChiefTextBox.Text


            Dim new_folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
            Try
                My.Computer.FileSystem.CreateDirectory(new_folder_name)
                Try
                    ' A False result is turned into an exception so the same catch reports it. The
                    ' inner catch exits itself, so only a CreateDirectory failure reaches the
                    ' outer catch.
                    Dim ds As DataSet = ModuleMasterDataManage.GetDefaultReportSetting()
                    If ModuleMasterDataManage.UpdateReportSetting(Me.ConstNameTextBox.Text, ds) = False Then
                        Throw New System.IO.IOException()
                    End If
                Catch ex As Exception
                    MessageBox.Show("デフォルトの帳票設定ファイルの作成に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End Try
            Catch ex As Exception
                MessageBox.Show("工事情報フォルダの作成に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            m_ConstractionInfoTable.Rows.Add(new_row)
            ' Once the row is in the table, the default settings just written get their pipe
            ' combinations filled in by the private UpdateReportSetting.
            UpdateReportSetting(Me.ConstNameTextBox.Text)
            ' From here on the dialog edits the saved row. Mode, saved name and snapshot all
            ' follow the boxes, so closing no longer prompts.
            m_Mode = CONSTRACTIONINFO_RESIST_MODE.EDIT2
            m_SelectConstractionName = Me.ConstNameTextBox.Text
            m_OriginalConstName = Me.ConstNameTextBox.Text
            m_OriginalConstCompany = Me.ConstCompanyTextBox.Text
            m_OriginalConstChief = Me.ConstChiefTextBox.Text
            m_OriginalTestCompany = Me.TestCompanyTextBox.Text
            m_OriginalTestChief = Me.TestChiefTextBox.Text

        ElseIf m_Mode = CONSTRACTIONINFO_RESIST_MODE.COPY Then
            ' The constructor already found the generated copy name free, so the checks run only
            ' if the user changed it.
            If Me.ConstNameTextBox.Text <> m_SelectConstractionName Then
                Dim select_const_info_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & Me.ConstNameTextBox.Text.Replace("'", "''") & "'")
                If select_const_info_rows.Count > 0 Then
                    MessageBox.Show("工事名称[" & Me.ConstNameTextBox.Text & "]は既に登録されています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                Dim folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
                If System.IO.Directory.Exists(folder_name) Then
                    MessageBox.Show("帳票データフォルダにフォルダ[" & Me.ConstNameTextBox.Text & "]が既に存在します。" & vbCrLf &
                                    "帳票データフォルダのフォルダ[" & Me.ConstNameTextBox.Text & "]を削除するか、工事名称を変更して下さい。", "確認",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If

            Dim new_row As DataRow = m_ConstractionInfoTable.NewRow
            new_row("工事名称") = Me.ConstNameTextBox.Text
            new_row("工事会社") = Me.ConstCompanyTextBox.Text
            new_row("工事会社責任者") = Me.ConstChiefTextBox.Text
            new_row("試験会社") = Me.TestCompanyTextBox.Text
            new_row("試験会社責任者") = Me.TestChiefTextBox.Text


            Dim source_folder_name As String = ModuleSystemSetting.ReportDataDir & m_SourceConstractionName
            Dim new_folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
            Try
                My.Computer.FileSystem.CreateDirectory(new_folder_name)
                Try
                    ' Only the report settings file is copied from the source folder. If the copy
                    ' fails, default settings are written instead, and only when that also fails
                    ' does the save stop.
                    My.Computer.FileSystem.CopyFile(source_folder_name & "\帳票設定マスタ.mdf", new_folder_name & "\帳票設定マスタ.mdf")
                Catch
                    MessageBox.Show("帳票設定ファイルのコピーに失敗しました。" & vbCrLf &
                                    "デフォルトの帳票設定ファイルを作成します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Try
                        Dim ds As DataSet = ModuleMasterDataManage.GetDefaultReportSetting()
                        If ModuleMasterDataManage.UpdateReportSetting(Me.ConstNameTextBox.Text, ds) = False Then
                            Throw New System.IO.IOException()
                        End If
                    Catch
                        MessageBox.Show("デフォルトの帳票設定ファイルの作成に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try

                End Try
            Catch
                MessageBox.Show("工事情報フォルダの作成に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End Try
            ' As in ADD, the row is added only once the folder and its settings are there.
            m_ConstractionInfoTable.Rows.Add(new_row)
            m_Mode = CONSTRACTIONINFO_RESIST_MODE.EDIT2
            m_SelectConstractionName = Me.ConstNameTextBox.Text
            m_OriginalConstName = Me.ConstNameTextBox.Text
            m_OriginalConstCompany = Me.ConstCompanyTextBox.Text
            m_OriginalConstChief = Me.ConstChiefTextBox.Text
            m_OriginalTestCompany = Me.TestCompanyTextBox.Text
            m_OriginalTestChief = Me.TestChiefTextBox.Text

        ElseIf m_Mode = CONSTRACTIONINFO_RESIST_MODE.EDIT Then
            ' Keeping the same name skips the checks, because the row and folder already carry
            ' that name.
            If Me.ConstNameTextBox.Text <> m_SelectConstractionName Then
                Dim select_const_info_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & Me.ConstNameTextBox.Text.Replace("'", "''") & "'")
                If select_const_info_rows.Count > 0 Then
                    MessageBox.Show("工事名称[" & Me.ConstNameTextBox.Text & "]は既に登録されています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                Dim folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
                If System.IO.Directory.Exists(folder_name) Then
                    MessageBox.Show("帳票データフォルダにフォルダ[" & Me.ConstNameTextBox.Text & "]が既に存在します。" & vbCrLf &
                                    "帳票データフォルダのフォルダ[" & Me.ConstNameTextBox.Text & "]を削除するか、工事名称を変更して下さい。", "確認",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
            ' The row is found by the saved name, not by the box. If the name does not match
            ' exactly one row, nothing in this block changes.
            Dim select_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & m_SelectConstractionName.Replace("'", "''") & "'")
            If select_rows.Count = 1 Then
                ' A rename moves the project's folder, with its report settings and saved report
                ' files, under the new name, as a later rename (EDIT2) does. The row changes only
                ' after the move, so a failed move leaves it under the saved name.
                If m_SelectConstractionName <> Me.ConstNameTextBox.Text Then
                    Dim source_folder_name As String = ModuleSystemSetting.ReportDataDir & m_SelectConstractionName
                    Dim new_folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
                    Try
                        My.Computer.FileSystem.MoveDirectory(source_folder_name, new_folder_name)
                    Catch
                        MessageBox.Show("工事情報フォルダの変更に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End Try
                End If

                select_rows(0)("工事名称") = Me.ConstNameTextBox.Text
                select_rows(0)("工事会社") = Me.ConstCompanyTextBox.Text
                select_rows(0)("工事会社責任者") = Me.ConstChiefTextBox.Text
                select_rows(0)("試験会社") = Me.TestCompanyTextBox.Text
                select_rows(0)("試験会社責任者") = Me.TestChiefTextBox.Text

                m_Mode = CONSTRACTIONINFO_RESIST_MODE.EDIT2
                m_SelectConstractionName = Me.ConstNameTextBox.Text
                m_OriginalConstName = Me.ConstNameTextBox.Text
                m_OriginalConstCompany = Me.ConstCompanyTextBox.Text
                m_OriginalConstChief = Me.ConstChiefTextBox.Text
                m_OriginalTestCompany = Me.TestCompanyTextBox.Text
                m_OriginalTestChief = Me.TestChiefTextBox.Text
            End If
        Else
            ' Reached in EDIT2, after a first save in this dialog; the name checks are the same as
            ' in EDIT.
            If Me.ConstNameTextBox.Text <> m_SelectConstractionName Then
                Dim select_const_info_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & Me.ConstNameTextBox.Text.Replace("'", "''") & "'")
                If select_const_info_rows.Count > 0 Then
                    MessageBox.Show("工事名称[" & Me.ConstNameTextBox.Text & "]は既に登録されています。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                Dim folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
                If System.IO.Directory.Exists(folder_name) Then
                    MessageBox.Show("帳票データフォルダにフォルダ[" & Me.ConstNameTextBox.Text & "]が既に存在します。" & vbCrLf &
                                    "帳票データフォルダのフォルダ[" & Me.ConstNameTextBox.Text & "]を削除するか、工事名称を変更して下さい。", "確認",
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If
            End If
            Dim select_rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & m_SelectConstractionName.Replace("'", "''") & "'")
            If select_rows.Count = 1 Then
                ' In EDIT2 the folder is moved under the new name. If the move fails, a new folder
                ' with default settings is created only when none exists yet, and the row takes
                ' the new name either way, unless that fallback fails too.
                Try
                    If m_SelectConstractionName <> Me.ConstNameTextBox.Text Then
                        Dim source_folder_name As String = ModuleSystemSetting.ReportDataDir & m_SelectConstractionName
                        Dim new_folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
                        My.Computer.FileSystem.MoveDirectory(source_folder_name, new_folder_name)
                    End If
                Catch ex As Exception
                    MessageBox.Show("工事情報フォルダの変更に失敗しました。" & vbCrLf &
                                    "工事情報フォルダを新規に作成します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Dim new_folder_name As String = ModuleSystemSetting.ReportDataDir & Me.ConstNameTextBox.Text
                    ' A folder that already exists at the new name is kept as it is, and the row
                    ' is renamed onto it.
                    If Not System.IO.Directory.Exists(new_folder_name) Then
                        Try
                            My.Computer.FileSystem.CreateDirectory(new_folder_name)
                            Try
                                Dim ds As DataSet = ModuleMasterDataManage.GetDefaultReportSetting()
                                If ModuleMasterDataManage.UpdateReportSetting(Me.ConstNameTextBox.Text, ds) = False Then
                                    Throw New System.IO.IOException()
                                End If
                            Catch
                                MessageBox.Show("デフォルトの帳票設定ファイルの作成に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Exit Sub
                            End Try
                        Catch
                            MessageBox.Show("工事情報フォルダの作成に失敗しました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End Try
                    End If
                End Try
                select_rows(0)("工事名称") = Me.ConstNameTextBox.Text
                select_rows(0)("工事会社") = Me.ConstCompanyTextBox.Text
                select_rows(0)("工事会社責任者") = Me.ConstChiefTextBox.Text
                select_rows(0)("試験会社") = Me.TestCompanyTextBox.Text
                select_rows(0)("試験会社責任者") = Me.TestChiefTextBox.Text
                ' Mode stays EDIT2; only the saved name and the snapshot move forward.
                m_SelectConstractionName = Me.ConstNameTextBox.Text
                m_OriginalConstName = Me.ConstNameTextBox.Text
                m_OriginalConstCompany = Me.ConstCompanyTextBox.Text
                m_OriginalConstChief = Me.ConstChiefTextBox.Text
                m_OriginalTestCompany = Me.TestCompanyTextBox.Text
                m_OriginalTestChief = Me.TestChiefTextBox.Text
            End If
        End If

        ' Every branch that did not exit reaches this line, so the whole working table is written
        ' and success is shown. In EDIT and EDIT2 this also happens when the saved name matched no
        ' single row.
        ModuleMasterDataManage.UpdateConstractionInfoMaster(m_ConstractionInfoTable)
        MessageBox.Show("保存しました。")

    End Sub

    ''' <summary>
    ''' Returns the working copy, not the table passed in, so the caller sees saved changes by
    ''' reading this property after the dialog closes.
    ''' </summary>
    Public ReadOnly Property ConstractionInfoTable As DataTable
        Get
            Return m_ConstractionInfoTable
        End Get
    End Property

    Private Sub FormResistConstractionInfo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Same snapshot comparison as the report settings button. No is the default button and
        ' cancels the close, while Yes lets the edits be discarded.
        If (m_OriginalConstName <> Me.ConstNameTextBox.Text) Or _
           (m_OriginalConstCompany <> Me.ConstCompanyTextBox.Text) Or _
           (m_OriginalConstChief <> Me.ConstChiefTextBox.Text) Or _
           (m_OriginalTestCompany <> Me.TestCompanyTextBox.Text) Or _
           (m_OriginalTestChief <> Me.TestChiefTextBox.Text) Then
            If MessageBox.Show("データを保存していません。" & vbCrLf &
                               "保存せずに戻ると編集したデータは破棄されます。よろしいですか？", "確認",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
End Class

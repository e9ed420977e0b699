Imports System.Collections.Specialized

''' <summary>
''' All fields are module-level state filled in by Init, so Init must run first: until then the name
''' list is empty and the folder fields are empty strings, and both the path functions and the
''' property getters throw.
''' </summary>
Friend Module ModuleSystemSetting

    ''' <summary>
    ''' システム設定ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SystemFileName As String = "SystemSetting.ssf"
    '
    ' マスタデータディレクト名
    '
    Private m_MasterDataDir As String = ""
    '
    ' システムデータディレクト
    '
    Private m_SystemDataDir As String = ""
    '
    ' 試験データディレクト名
    '
    Private m_TestDataDir As String = ""
    '
    ' 帳票データディレクト名
    '
    Private m_ReportDataDir As String = ""
    '
    ' 写真データディレクト名
    '
    Private m_PictureDataDir As String = ""
    '
    ' マスタデータファイル名リスト
    '
    Private m_MasterDataNames As New StringCollection

    ''' <summary>
    ''' マスタデータファイルタイプ列挙定数
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum MasterDataType
        ''' <summary>
        ''' Each member's numeric value, 0 to 7, is used as an index into m_MasterDataNames, so the
        ''' order here must match the order of the Add calls in Init.
        ''' </summary>
        UserId
        BuildingType
        RoomType
        PipeUse
        PipeMaterial
        ConnectType
        ConstractionInfo
        ReportSetting
        ''' <summary>
        ''' All has value 8 and no matching file name, so passing it to GetMasterDataFilePath makes
        ''' the StringCollection lookup throw.
        ''' </summary>
        All
    End Enum

    ''' <summary>
    ''' システム設定のデータテーブル
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetEmptyDataTable() As DataTable
        ' These three column names must match the names Init reads back from the loaded table.
        Dim data_table As New DataTable("システム設定テーブル")

        data_table.Columns.Add(New DataColumn("試験データフォルダ", Type.GetType("System.String")))
        data_table.Columns.Add(New DataColumn("帳票データフォルダ", Type.GetType("System.String")))
        data_table.Columns.Add(New DataColumn("写真データフォルダ", Type.GetType("System.String")))

        Return data_table.Copy
    End Function

    ''' <summary>
    ''' The caller's table is replaced only when deserialization and the DataTable cast both
    ''' succeed; any exception leaves it as it was and returns False.
    ''' </summary>
    Private Function Load(ByVal path As String, ByRef datatable As DataTable) As Boolean
        Dim ret As Boolean = True

        Try
            'DataSetの出力形式をバイナリ形式に設定します
            datatable.RemotingFormat = SerializationFormat.Binary

            'フォーマットするクラスを作成
            Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = _
                New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            'ファイルを開く
            Using fs As System.IO.FileStream = System.IO.File.OpenRead(path)
                If IsNothing(fs) = False Then
                    'デシリアル化してBindingオブジェクトを復元する
                    datatable = DirectCast(bf.Deserialize(fs), DataTable)
                    fs.Close()
                Else
                    ret = False
                End If
            End Using

        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' File.Create overwrites the existing settings file, and every exception is turned into a
    ''' False result.
    ''' </summary>
    Private Function Save(ByVal path As String, ByRef datatable As DataTable) As Boolean
        Dim ret As Boolean = True

        Try
            'DataSetの出力形式をバイナリ形式に設定します
            datatable.RemotingFormat = SerializationFormat.Binary

            'フォーマットするクラスを作成
            Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = _
                New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter

            'ファイルを開く
            Using fs As System.IO.FileStream = System.IO.File.Create(path)
                If IsNothing(fs) = False Then
                    'シリアル化する
                    bf.Serialize(fs, datatable)
                    fs.Close()
                Else
                    ret = False
                End If
            End Using

        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Init()
        '
        ' マスタデータ、システムデータディレクトの設定
        '
        m_MasterDataDir = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                          "\MirumirukunSys\MasterData\"
        ' Both paths end in a backslash, so file names can be appended directly.
        m_SystemDataDir = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                          "\MirumirukunSys\SystemData\"
        '
        ' マスタデータファイル名の設定
        '
        m_MasterDataNames.Add("担当者IDマスタ.mdf")
        m_MasterDataNames.Add("棟・工区・建物用途マスタ.mdf")
        m_MasterDataNames.Add("室・系統マスタ.mdf")
        m_MasterDataNames.Add("配管用途マスタ.mdf")
        m_MasterDataNames.Add("配管材料マスタ.mdf")
        m_MasterDataNames.Add("接合種別マスタ.mdf")
        m_MasterDataNames.Add("工事情報マスタ.mdf")
        ' Init adds these eight names on every call, so a second call adds another set of eight;
        ' indexes 0 to 7 still refer to the first set.
        m_MasterDataNames.Add("帳票設定マスタ.mdf")

        Try
            Dim datatable As New DataTable("システム設定テーブル")
            ' The return value is ignored. If loading fails, the table stays empty, Rows(0) below
            ' throws, and control moves to the Catch that sets the default folders.
            Load(m_SystemDataDir & m_SystemFileName, datatable)

            ' A DBNull value makes CStr throw and an empty string makes Last() throw, so either
            ' one sends all three folders to their defaults, including any folders already read
            ' from the file.
            m_TestDataDir = CStr(datatable.Rows(0)("試験データフォルダ"))
            ' Adds a trailing backslash, so D:\Data becomes D:\Data\.
            If m_TestDataDir.Last() <> "\" Then
                m_TestDataDir += "\"
            End If

            m_ReportDataDir = CStr(datatable.Rows(0)("帳票データフォルダ"))
            If m_ReportDataDir.Last() <> "\" Then
                m_ReportDataDir += "\"
            End If

            m_PictureDataDir = CStr(datatable.Rows(0)("写真データフォルダ"))
            If m_PictureDataDir.Last() <> "\" Then
                m_PictureDataDir += "\"
            End If
        Catch ex As Exception
            '
            ' システムデータを取得できなかった時はデフォルトのディレクトリを設定する
            '
            m_TestDataDir = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                "\MirumirukunData\TestData\"
            ' The default data folders sit under a different My Documents subfolder from the
            ' master and system data set above.
            m_ReportDataDir = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                "\MirumirukunData\ReportData\"
            m_PictureDataDir = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & _
                "\MirumirukunData\PictureData\"
        End Try

    End Sub

    ''' <summary>
    ''' The in-memory folders are assigned before anything can fail, so they keep the new values
    ''' even when this function returns False.
    ''' </summary>
    Public Function UpdateSystemFile(ByVal test_dir As String, ByVal report_dir As String, ByVal picture_dir As String) As Boolean
        Dim ret As Boolean = True

        m_TestDataDir = test_dir
        m_ReportDataDir = report_dir
        m_PictureDataDir = picture_dir

        Try
            '末尾が\で終わってなければ”\”を挿入する
            If m_TestDataDir.Last() <> "\" Then
                m_TestDataDir += "\"
            End If
            If m_ReportDataDir.Last() <> "\" Then
                m_ReportDataDir += "\"
            End If
            If m_PictureDataDir.Last() <> "\" Then
                m_PictureDataDir += "\"
            End If

            'システムファイルを更新する
            Dim datatable As DataTable = GetEmptyDataTable()
            Dim row As DataRow = datatable.NewRow()

            ' The arguments are stored as passed, without the added backslash; Init adds it again
            ' when it reads the file back.
            row("試験データフォルダ") = test_dir
            row("帳票データフォルダ") = report_dir
            row("写真データフォルダ") = picture_dir
            datatable.Rows.Add(row)

            ' CreateDirectory also creates any missing parent folders, so File.Create inside Save
            ' does not fail because the folder is missing.
            If IO.Directory.Exists(m_SystemDataDir) = False Then
                IO.Directory.CreateDirectory(m_SystemDataDir)
            End If
            ret = Save(m_SystemDataDir & m_SystemFileName, datatable)

        Catch ex As Exception
            '失敗
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' マスタデータディレクトプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MasterDataDir() As String
        Get
            Return m_MasterDataDir
        End Get
    End Property

    ''' <summary>
    ''' The enum value is used directly as the list index, for example PipeUse (3) gives the master
    ''' folder plus 配管用途マスタ.mdf.
    ''' </summary>
    Public Function GetMasterDataFilePath(ByVal type As MasterDataType) As String
        Return m_MasterDataDir & m_MasterDataNames.Item(type)
    End Function
    ''' <summary>
    ''' Reads the field directly rather than the property, so the result depends on the backslash
    ''' having been added earlier; with D:\R\ and const_name A it returns D:\R\A\帳票設定マスタ.mdf.
    ''' </summary>
    Public Function GetReportSettingFilePath(ByVal const_name As String) As String
        Return m_ReportDataDir & const_name & "\" & m_MasterDataNames.Item(MasterDataType.ReportSetting)
    End Function
    ''
    '' 試験データディレクトプロパティ(pathスラッシュ終端)
    ''
    Public Property TestDataDir() As String
        Get
            '末尾が\で終わってなければ”\”を挿入する
            If m_TestDataDir.Last() <> "\" Then
                ' The getter adds the backslash and stores the result. A value given to the setter
                ' is therefore corrected on the next read, and an empty value makes Last() throw.
                m_TestDataDir += "\"
            End If
            Return m_TestDataDir
        End Get
        Set(ByVal Value As String)
            ' The setter only changes memory; the value is written to the settings file only
            ' through UpdateSystemFile.
            m_TestDataDir = Value
        End Set
    End Property
    ''
    '' 帳票データディレクトプロパティ(pathスラッシュ終端)
    ''
    Public Property ReportDataDir() As String
        Get
            '末尾が\で終わってなければ”\”を挿入する
            If m_ReportDataDir.Last() <> "\" Then
                ' Same rule as TestDataDir: the trailing backslash is added and stored on read,
                ' and an empty value throws.
                m_ReportDataDir += "\"
            End If
            Return m_ReportDataDir
        End Get
        Set(ByVal Value As String)
            m_ReportDataDir = Value
        End Set
    End Property
    ''
    '' 写真データディレクトプロパティ(pathスラッシュ終端)
    ''
    Public Property PictureDataDir() As String
        Get
            '末尾が\で終わってなければ”\”を挿入する
            If m_PictureDataDir.Last() <> "\" Then
                ' Same read-time backslash rule as the other folder properties.
                m_PictureDataDir += "\"
            End If
            Return m_PictureDataDir
        End Get
        Set(ByVal Value As String)
            m_PictureDataDir = Value
        End Set
    End Property

End Module

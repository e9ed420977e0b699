Option Explicit On

Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports CrystalDecisions
Imports System.Data
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Directory

''' <summary>
''' Keeps the program's master lists and per-construction report settings as module-level
''' DataTables, loading them from binary-serialized files and writing them back. Init calls
''' ReadMasterData for every type. For building types, room types, pipe uses, pipe materials and
''' connection types, it first rebuilds a built-in fixed table from literals, then loads the user
''' table from its file, falling back to an empty or default-seeded table when the file cannot be
''' read. Getters return copies, and the Update functions replace a user table with a copy of the
''' caller's table, then rewrite only that type's file. A new pipe use or pipe material name also
''' adds combination rows to the report setting in every construction folder.
''' </summary>
Module ModuleMasterDataManage

    ''' <summary>
    ''' ユーザマスタ
    ''' </summary>
    Private m_UserIdTable As New System.Data.DataTable
    ''' <summary>
    ''' 建物種別テーブル
    ''' </summary>
    Private m_BuildingTypeTable As New System.Data.DataTable
    ''' <summary>
    ''' 室種別テーブル
    ''' </summary>
    Private m_RoomTypeTable As New System.Data.DataTable
    ''' <summary>
    ''' 配管用途テーブル
    ''' </summary>
    Private m_PipeUseTable As New System.Data.DataTable
    ''' <summary>
    ''' 配管材料テーブル
    ''' </summary>
    Private m_PipeMaterialTable As New System.Data.DataTable
    ''' <summary>
    ''' 接合種別テーブル
    ''' </summary>
    Private m_ConnectTypeTable As New System.Data.DataTable
    ''' <summary>
    ''' 工事情報テーブル
    ''' </summary>
    Private m_ConstractionInfoTable As New System.Data.DataTable

    ''' <summary>
    ''' 建物種別固定データテーブル
    ''' </summary>
    Private m_FixedBuildingTypeTable As New System.Data.DataTable
    ''' <summary>
    ''' 室種別固定データテーブル
    ''' </summary>
    Private m_FixedRoomTypeTable As New System.Data.DataTable
    ''' <summary>
    ''' 配管用途固定データテーブル
    ''' </summary>
    Private m_FixedPipeUseTable As New System.Data.DataTable
    ''' <summary>
    ''' 配管材料固定データテーブル
    ''' </summary>
    Private m_FixedPipeMaterialTable As New System.Data.DataTable
    ''' <summary>
    ''' 接合種別固定データテーブル
    ''' </summary>
    Private m_FixedConnectTypeTable As New System.Data.DataTable

    ''' <summary>
    ''' レポート設定データセット
    ''' </summary>
    Private m_ReportSettingDataSet As New System.Data.DataSet

    ''' <summary>
    ''' 初期化
    ''' </summary>
    Public Sub Init()

        ' Must run before any getter or Find function, because until then every field is a fresh
        ' DataTable with no columns, so a Select on a column name like 登録No would throw instead of
        ' returning no rows.
        ReadMasterData(ModuleSystemSetting.MasterDataType.All)

    End Sub

    ''' <summary>
    ''' 固定値設定
    ''' </summary>
    ''' <param name="data_type">データタイプ</param>
    ''' <param name="num">登録No</param>
    ''' <param name="name">名称</param>
    Private Sub SetFixedData(ByVal data_type As Integer, ByVal num As Integer, ByVal name As String)

        ' The data_type code picks the target table: 0 is fixed building types, 1 is fixed room
        ' types and 2 is fixed pipe uses. Any other value leaves dt as this column-less table, so
        ' the column assignments below throw.
        Dim dt As New System.Data.DataTable

        '種類に応じたデータテーブルをセット
        If data_type = 0 Then
            dt = m_FixedBuildingTypeTable
        ElseIf data_type = 1 Then
            dt = m_FixedRoomTypeTable
        ElseIf data_type = 2 Then
            dt = m_FixedPipeUseTable
        End If

        ' Each fixed row gets the caller's registration number and the literal keyword 固定. The
        ' number is what the FindXxxNameByNo functions later match on.
        Dim dr As DataRow = dt.NewRow
        dr("登録No") = num
        dr("キーワード") = "固定"
        dr("名称") = name
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' 普通データの設定
    ''' </summary>
    ''' <param name="data_type">データタイプ</param>
    ''' <param name="name">名称</param>
    Private Sub SetData(ByVal data_type As Integer, ByVal name As String)

        ' This code mapping differs from SetFixedData's: 0 is the user pipe-material table, 1 the
        ' user connection-type table, 2 the fixed pipe-material table and 3 the fixed
        ' connection-type table.
        Dim dt As New System.Data.DataTable

        If data_type = 0 Then
            dt = m_PipeMaterialTable
        ElseIf data_type = 1 Then
            dt = m_ConnectTypeTable
        ElseIf data_type = 2 Then
            dt = m_FixedPipeMaterialTable
        ElseIf data_type = 3 Then
            dt = m_FixedConnectTypeTable
        End If

        ' Only the 名称 column is set, since the material and connection tables built in
        ' ReadMasterData have just that one column.
        Dim dr As DataRow = dt.NewRow
        dr("名称") = name
        dt.Rows.Add(dr)

    End Sub


    ''' <summary>
    ''' マスターテーブル読込
    ''' </summary>
    ''' <param name="type">読み込み先(最初から呼ぶとき All)</param>
    Private Sub ReadMasterData(Optional ByVal type As ModuleSystemSetting.MasterDataType = ModuleSystemSetting.MasterDataType.All)

        ' Each block runs when its own type or All is requested, so one call can reload a single
        ' list without touching the others. A file that is missing, locked or not deserializable
        ' lands in the Catch, which builds an empty user table with the ID and 名前 columns that
        ' FindUserName and FindUserId search.
        If type = ModuleSystemSetting.MasterDataType.UserId Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_UserIdTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                ' File.OpenRead throws when the file does not exist, so a first run always takes
                ' the Catch path and starts with an empty table.
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.UserId))
                    If IsNothing(fs) = False Then
                        m_UserIdTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch

                '保存ファイルがアクセス不可なら新規作成
                m_UserIdTable = New System.Data.DataTable("担当者IDテーブル")
                'レイアウト
                m_UserIdTable.Columns.Add(New DataColumn("ID", System.Type.GetType("System.String")))
                m_UserIdTable.Columns.Add(New DataColumn("名前", System.Type.GetType("System.String")))

            End Try
        End If

        ' The fixed table is rebuilt from literals on every call and is never written to disk.
        ' Because those statements come before the file read inside the Try, the fixed rows are
        ' already in place even when the user file fails to load.
        If type = ModuleSystemSetting.MasterDataType.BuildingType Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                ' SetFixedData looks up the module field when it is called, so the new table with
                ' its three columns must be assigned to the field before any SetFixedData call.
                m_FixedBuildingTypeTable = New System.Data.DataTable("棟・工区・建物用途テーブル")
                m_FixedBuildingTypeTable.Columns.Add(New DataColumn("登録No", System.Type.GetType("System.Int32")))
                m_FixedBuildingTypeTable.Columns.Add(New DataColumn("キーワード", System.Type.GetType("System.String")))
                m_FixedBuildingTypeTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

                ' NUM 0 makes SetFixedData target the fixed building table, giving rows numbered 0
                ' through 13.
                Const NUM As Integer = 0
                SetFixedData(NUM, 0, "劇場・映画館他")
                SetFixedData(NUM, 1, "店舗")
                SetFixedData(NUM, 2, "旅館・ホテル")
                SetFixedData(NUM, 3, "集合住宅")
                SetFixedData(NUM, 4, "病院")
                SetFixedData(NUM, 5, "福祉施設")
                SetFixedData(NUM, 6, "学校")
                SetFixedData(NUM, 7, "図書館・博物館他")
                SetFixedData(NUM, 8, "宗教施設")
                SetFixedData(NUM, 9, "工場")
                SetFixedData(NUM, 10, "スタジオ")
                SetFixedData(NUM, 11, "駐車場")
                SetFixedData(NUM, 12, "倉庫")
                SetFixedData(NUM, 13, "事務所")

                m_BuildingTypeTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                ' The user table comes from its own file. If loading fails, the Catch builds an
                ' empty table with the same three columns, so GetBuildingTypeMaster can merge it
                ' with the fixed rows column for column.
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.BuildingType))
                    If IsNothing(fs) = False Then
                        m_BuildingTypeTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch
                ' This empty fallback is not saved here; a file appears only after
                ' UpdateBuildingTypeMaster or another WriteMasterData call.
                m_BuildingTypeTable = New System.Data.DataTable("棟・工区・建物用途テーブル")
                m_BuildingTypeTable.Columns.Add(New DataColumn("登録No", System.Type.GetType("System.Int32")))
                m_BuildingTypeTable.Columns.Add(New DataColumn("キーワード", System.Type.GetType("System.String")))
                m_BuildingTypeTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

            End Try
        End If

        ' This block follows the building-type pattern: the fixed room list is rebuilt first, then
        ' the user room table is loaded, or made empty on failure.
        If type = ModuleSystemSetting.MasterDataType.RoomType Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_FixedRoomTypeTable = New System.Data.DataTable("室・系統テーブル")
                m_FixedRoomTypeTable.Columns.Add(New DataColumn("登録No", System.Type.GetType("System.Int32")))
                m_FixedRoomTypeTable.Columns.Add(New DataColumn("キーワード", System.Type.GetType("System.String")))
                m_FixedRoomTypeTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

                ' NUM 1 targets the fixed room table, giving rows numbered 0 through 10.
                Const NUM As Integer = 1
                SetFixedData(NUM, 0, "竪主管")
                SetFixedData(NUM, 1, "横主管")
                SetFixedData(NUM, 2, "サブメイン")
                SetFixedData(NUM, 3, "枝管")
                SetFixedData(NUM, 4, "男子トイレ")
                SetFixedData(NUM, 5, "女子トイレ")
                SetFixedData(NUM, 6, "トイレ")
                SetFixedData(NUM, 7, "キッチン")
                SetFixedData(NUM, 8, "流し")
                SetFixedData(NUM, 9, "浴室")
                SetFixedData(NUM, 10, "洗面・手洗")

                m_RoomTypeTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.RoomType))
                    If IsNothing(fs) = False Then
                        m_RoomTypeTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch
                m_RoomTypeTable = New System.Data.DataTable("室・系統テーブル")
                m_RoomTypeTable.Columns.Add(New DataColumn("登録No", System.Type.GetType("System.Int32")))
                m_RoomTypeTable.Columns.Add(New DataColumn("キーワード", System.Type.GetType("System.String")))
                m_RoomTypeTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

            End Try
        End If

        ' This block follows the building-type pattern for pipe uses: the fixed list is rebuilt
        ' first, then the user table is loaded.
        If type = ModuleSystemSetting.MasterDataType.PipeUse Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_FixedPipeUseTable = New System.Data.DataTable("配管用途テーブル")
                m_FixedPipeUseTable.Columns.Add(New DataColumn("登録No", System.Type.GetType("System.Int32")))
                m_FixedPipeUseTable.Columns.Add(New DataColumn("キーワード", System.Type.GetType("System.String")))
                m_FixedPipeUseTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

                ' NUM 2 targets the fixed pipe-use table, giving 21 rows numbered 0 through 20.
                ' GetPipeUseMaster merges these rows, so every report-setting cross product
                ' includes them.
                Const NUM As Integer = 2
                SetFixedData(NUM, 0, "給水")
                SetFixedData(NUM, 1, "給湯")
                SetFixedData(NUM, 2, "中水")
                SetFixedData(NUM, 3, "井水")
                SetFixedData(NUM, 4, "ガス")
                SetFixedData(NUM, 5, "油")
                SetFixedData(NUM, 6, "冷温水")
                SetFixedData(NUM, 7, "冷水")
                SetFixedData(NUM, 8, "温水")
                SetFixedData(NUM, 9, "高温水")
                SetFixedData(NUM, 10, "冷却水")
                SetFixedData(NUM, 11, "蒸気")
                SetFixedData(NUM, 12, "スプリンクラー")
                SetFixedData(NUM, 13, "連結送水管")
                SetFixedData(NUM, 14, "消火")
                SetFixedData(NUM, 15, "汚水")
                SetFixedData(NUM, 16, "雑排水")
                SetFixedData(NUM, 17, "キッチン排水")
                SetFixedData(NUM, 18, "雨水")
                SetFixedData(NUM, 19, "ポンプアップ排水")
                SetFixedData(NUM, 20, "空調ドレン")

                m_PipeUseTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.PipeUse))
                    If IsNothing(fs) = False Then
                        m_PipeUseTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch
                m_PipeUseTable = New System.Data.DataTable("配管用途テーブル")
                m_PipeUseTable.Columns.Add(New DataColumn("登録No", System.Type.GetType("System.Int32")))
                m_PipeUseTable.Columns.Add(New DataColumn("キーワード", System.Type.GetType("System.String")))
                m_PipeUseTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

            End Try
        End If


        ' The material tables have only a 名称 column, with no 登録No or キーワード, so materials are
        ' matched by name alone, for example by IsFixedPipeMaterial.
        If type = ModuleSystemSetting.MasterDataType.PipeMaterial Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_FixedPipeMaterialTable = New System.Data.DataTable("配管材料テーブル")
                m_FixedPipeMaterialTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

                ' In SetData, code 2 targets the fixed material table, not the pipe-use table as
                ' in SetFixedData.
                Const NUM As Integer = 2
                SetData(NUM, "亜鉛メッキ鋼管")
                SetData(NUM, "ライニング鋼管")
                SetData(NUM, "銅管")
                SetData(NUM, "塩ビ管")
                SetData(NUM, "鋳鉄管")
                SetData(NUM, "ポリエチレン管")
                SetData(NUM, "架橋ポリエチレン管")
                SetData(NUM, "ポリブデン管")

                m_PipeMaterialTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.PipeMaterial))
                    If IsNothing(fs) = False Then
                        m_PipeMaterialTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch
                ' Unlike the numbered lists, a failed load seeds the user material table with the
                ' same eight names as the fixed list, using code 0. GetDefaultReportSetting builds
                ' its rows from this user table.
                m_PipeMaterialTable = New System.Data.DataTable("配管材料テーブル")
                m_PipeMaterialTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))
                SetData(0, "亜鉛メッキ鋼管")
                SetData(0, "ライニング鋼管")
                SetData(0, "銅管")
                SetData(0, "塩ビ管")
                SetData(0, "鋳鉄管")
                SetData(0, "ポリエチレン管")
                SetData(0, "架橋ポリエチレン管")
                SetData(0, "ポリブデン管")

            End Try
        End If

        ' This block follows the material pattern: the fixed connection list is rebuilt with code
        ' 3, then the user table is loaded.
        If type = ModuleSystemSetting.MasterDataType.ConnectType Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_FixedConnectTypeTable = New System.Data.DataTable("接合種別テーブル")
                m_FixedConnectTypeTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))

                ' Code 3 targets the fixed connection table. AddNewPipeUse and AddNewPipeMaterial
                ' pair every new row with these eight names.
                Const NUM As Integer = 3
                SetData(NUM, "接着")
                SetData(NUM, "融着")
                SetData(NUM, "溶接")
                SetData(NUM, "ろう付け")
                SetData(NUM, "ネジ込み")
                SetData(NUM, "フランジ")
                SetData(NUM, "ジョイント")
                SetData(NUM, "メカニカル")

                m_ConnectTypeTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.ConnectType))
                    If IsNothing(fs) = False Then
                        m_ConnectTypeTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch
                ' A failed load seeds the user connection table with the eight default names,
                ' using code 1.
                m_ConnectTypeTable = New System.Data.DataTable("接合種別テーブル")
                m_ConnectTypeTable.Columns.Add(New DataColumn("名称", System.Type.GetType("System.String")))
                SetData(1, "接着")
                SetData(1, "融着")
                SetData(1, "溶接")
                SetData(1, "ろう付け")
                SetData(1, "ネジ込み")
                SetData(1, "フランジ")
                SetData(1, "ジョイント")
                SetData(1, "メカニカル")

            End Try
        End If

        ' Construction info has no fixed counterpart; it comes only from its file, or is an empty
        ' five-column table.
        If type = ModuleSystemSetting.MasterDataType.ConstractionInfo Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try

                m_ConstractionInfoTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.ConstractionInfo))
                    If IsNothing(fs) = False Then
                        m_ConstractionInfoTable = CType(f.Deserialize(fs), DataTable)
                        fs.Close()
                    End If
                End Using
            Catch

                '保存ファイルがアクセス不可なら新規作成
                m_ConstractionInfoTable = New System.Data.DataTable("工事情報テーブル")
                'レイアウト
                m_ConstractionInfoTable.Columns.Add(New DataColumn("工事名称", System.Type.GetType("System.String")))
                ' FindConstractionInfo matches on the 工事名称 column, so this column must exist for
                ' its Select to work.
                m_ConstractionInfoTable.Columns.Add(New DataColumn("工事会社", System.Type.GetType("System.String")))
                m_ConstractionInfoTable.Columns.Add(New DataColumn("工事会社責任者", System.Type.GetType("System.String")))
                m_ConstractionInfoTable.Columns.Add(New DataColumn("試験会社", System.Type.GetType("System.String")))
                m_ConstractionInfoTable.Columns.Add(New DataColumn("試験会社責任者", System.Type.GetType("System.String")))

            End Try
        End If

    End Sub

    ''' <summary>
    ''' マスターデータ書き出し
    ''' </summary>
    ''' <param name="type">書き込み種別(最初に一緒に書き込む場合、All)</param>
    Private Function WriteMasterData(Optional ByVal type As ModuleSystemSetting.MasterDataType = ModuleSystemSetting.MasterDataType.All) As Boolean

        ' The result starts True and is cleared by any failed write, but later types are still
        ' attempted. With All, one failed file does not stop the rest from being written.
        Dim b As Boolean = True

        ' The folder is created first so that File.Create below does not fail only because the
        ' folder is missing.
        If Directory.Exists(ModuleSystemSetting.MasterDataDir) = False Then
            Directory.CreateDirectory(ModuleSystemSetting.MasterDataDir)
        End If

        ' Only user tables are written. Fixed tables are rebuilt from literals by ReadMasterData
        ' and have no file.
        If type = ModuleSystemSetting.MasterDataType.UserId Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_UserIdTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                ' File.Create truncates an existing file, so the saved list is fully replaced
                ' rather than appended to.
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.UserId))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_UserIdTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                ' Any exception from opening, serializing or closing is reported only through the
                ' False return.
                b = False
            End Try
        End If

        If type = ModuleSystemSetting.MasterDataType.BuildingType Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_BuildingTypeTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.BuildingType))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_BuildingTypeTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                b = False
            End Try
        End If

        If type = ModuleSystemSetting.MasterDataType.RoomType Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_RoomTypeTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.RoomType))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_RoomTypeTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                b = False
            End Try
        End If

        If type = ModuleSystemSetting.MasterDataType.PipeUse Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_PipeUseTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.PipeUse))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_PipeUseTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                b = False
            End Try
        End If

        If type = ModuleSystemSetting.MasterDataType.PipeMaterial Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_PipeMaterialTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.PipeMaterial))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_PipeMaterialTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                b = False
            End Try
        End If

        If type = ModuleSystemSetting.MasterDataType.ConnectType Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_ConnectTypeTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.ConnectType))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_ConnectTypeTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                b = False
            End Try
        End If

        If type = ModuleSystemSetting.MasterDataType.ConstractionInfo Or
            type = ModuleSystemSetting.MasterDataType.All Then
            Try
                m_ConstractionInfoTable.RemotingFormat = SerializationFormat.Binary
                Dim f As BinaryFormatter = New BinaryFormatter
                Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetMasterDataFilePath(ModuleSystemSetting.MasterDataType.ConstractionInfo))
                    If IsNothing(fs) = False Then
                        f.Serialize(fs, m_ConstractionInfoTable)
                        fs.Close()
                    Else
                        b = False
                    End If
                End Using
            Catch
                b = False
            End Try
        End If

        ' True only when every requested table was written without an exception.
        Return b

    End Function

    ''' <summary>
    ''' ユーザIDマスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdateUserIdMaster(ByRef table As System.Data.DataTable) As Boolean

        'テーブル更新
        m_UserIdTable.Clear()
        ' The master keeps its own copy, so later edits to the caller's table do not reach it. If
        ' the write fails, the new in-memory table is still kept and only the file is stale.
        m_UserIdTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.UserId)

    End Function

    ''' <summary>
    ''' 建物種別マスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdateBuildingTypeMaster(ByRef table As System.Data.DataTable) As Boolean

        'テーブル更新
        m_BuildingTypeTable.Clear()
        ' Only the user building rows are replaced; the fixed rows stay in the separate table and
        ' are merged back in by the getter.
        m_BuildingTypeTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.BuildingType)

    End Function

    ''' <summary>
    ''' 室種別マスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdateRoomTypeMaster(ByRef table As System.Data.DataTable) As Boolean

        'テーブル更新
        m_RoomTypeTable.Clear()
        m_RoomTypeTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.RoomType)

    End Function

    ''' <summary>
    ''' 配管用途マスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdatePipeUseMaster(ByRef table As System.Data.DataTable) As Boolean

        '追加項目の存在チェック
        For Each row1 As DataRow In table.Rows
            ' Detection must run before the replacement below, because once m_PipeUseTable holds
            ' the new rows, every name would be found. For example, if the old table holds 給水A and
            ' the new table holds 給水A and 給水B, only 給水B reaches AddNewPipeUse.
            Dim b As Boolean = False
            For Each row2 As DataRow In m_PipeUseTable.Rows
                If row1("名称") = row2("名称") Then
                    b = True
                    Exit For
                End If
            Next
            If b = False Then
                ' The report-setting update's result is not checked; this function's return value
                ' reflects only the master file write.
                AddNewPipeUse(row1("名称"))
            End If
        Next

        'テーブル更新
        m_PipeUseTable.Clear()
        ' Rows present before but missing from the new table are simply dropped; no report-setting
        ' rows are removed for them.
        m_PipeUseTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.PipeUse)

    End Function

    ''' <summary>
    ''' 配管材料マスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdatePipeMaterialMaster(ByRef table As System.Data.DataTable) As Boolean

        '追加項目の存在チェック
        For Each row1 As DataRow In table.Rows
            Dim b As Boolean = False
            For Each row2 As DataRow In m_PipeMaterialTable.Rows
                If row1("名称") = row2("名称") Then
                    b = True
                    Exit For
                End If
            Next
            If b = False Then
                ' Each new material name gets rows for every merged pipe use in every construction
                ' folder before the material table is replaced.
                AddNewPipeMaterial(row1("名称"))
            End If
        Next

        'テーブル更新
        m_PipeMaterialTable.Clear()
        m_PipeMaterialTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.PipeMaterial)

    End Function

    ''' <summary>
    ''' 接合種別マスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdateConnectTypeMaster(ByRef table As System.Data.DataTable) As Boolean

        'テーブル更新
        m_ConnectTypeTable.Clear()
        ' Unlike pipe use and material, a new connection type adds no report-setting rows here; it
        ' appears only in later default settings built by GetDefaultReportSetting.
        m_ConnectTypeTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.ConnectType)

    End Function


    ''' <summary>
    ''' 工事情報マスタ更新
    ''' </summary>
    ''' <param name="table">更新情報テーブル</param>
    Public Function UpdateConstractionInfoMaster(ByRef table As System.Data.DataTable) As Boolean

        'テーブル更新
        m_ConstractionInfoTable.Clear()
        ' Construction info is replaced as a whole table, like the other user masters.
        m_ConstractionInfoTable = table.Copy

        'マスターデータ上書き
        Return WriteMasterData(ModuleSystemSetting.MasterDataType.ConstractionInfo)

    End Function

    ''' <summary>
    ''' レポート設定データ更新
    ''' </summary>
    ''' <param name="const_name">工事名称</param>
    ''' <param name="ds">更新情報テーブル</param>
    Public Function UpdateReportSetting(ByVal const_name As String, ByRef ds As System.Data.DataSet) As Boolean

        ' Folder creation runs outside the Try, so an exception there propagates to the caller
        ' instead of returning False.
        Dim b As Boolean = True

        '工事名称の設定がなければ作る
        If Directory.Exists(ModuleSystemSetting.ReportDataDir + const_name) = False Then
            ' The folder path is the plain string concatenation of ReportDataDir and the
            ' construction name, with nothing inserted between them.
            Directory.CreateDirectory(ModuleSystemSetting.ReportDataDir + const_name)
        End If

        Try
            ds.RemotingFormat = SerializationFormat.Binary
            Dim f As BinaryFormatter = New BinaryFormatter
            ' File.Create replaces any earlier setting file for this construction.
            Using fs As FileStream = System.IO.File.Create(ModuleSystemSetting.GetReportSettingFilePath(const_name))
                If IsNothing(fs) = False Then
                    f.Serialize(fs, ds)
                    fs.Close()
                Else
                    b = False
                End If
            End Using
        Catch
            ' Any failure while creating or serializing returns False without rethrowing.
            b = False
        End Try

        Return b

    End Function

    ''' <summary>
    ''' 担当者IDマスタテーブルの取得
    ''' </summary>
    Public Function GetUserIdMaster() As System.Data.DataTable
        ' Every getter returns a copy, so callers can edit the result freely; changes reach the
        ' master only through the Update functions.
        Return m_UserIdTable.Copy
    End Function

    ''' <summary>
    ''' 建物種別マスタテーブルの取得
    ''' </summary>
    Public Function GetBuildingTypeMaster() As System.Data.DataTable

        '固定データと載せ替え済み合成
        Dim dt As System.Data.DataTable = m_FixedBuildingTypeTable.Copy
        ' The fixed rows come first and the user rows are appended after them. With 14 fixed rows
        ' and 3 user rows, the result has 17 rows. Merge also adds any column found only in the
        ' user table.
        dt.Merge(m_BuildingTypeTable)
        Return dt

    End Function

    ''' <summary>
    ''' 室種別テーブルの取得
    ''' </summary>
    Public Function GetRoomTypeMaster() As System.Data.DataTable

        '固定データと載せ替え済み合成
        Dim dt As System.Data.DataTable = m_FixedRoomTypeTable.Copy
        ' The result has the 11 fixed room rows followed by the user rows.
        dt.Merge(m_RoomTypeTable)
        Return dt

    End Function

    ''' <summary>
    ''' 配管用途テーブルの取得
    ''' </summary>
    Public Function GetPipeUseMaster() As System.Data.DataTable

        '固定データと載せ替え済み合成
        Dim dt As System.Data.DataTable = m_FixedPipeUseTable.Copy
        ' The result has the 21 fixed pipe uses followed by the user rows. AddNewPipeMaterial and
        ' GetDefaultReportSetting use this merged list.
        dt.Merge(m_PipeUseTable)
        Return dt

    End Function

    ''' <summary>
    ''' 配管材料テーブルの取得
    ''' </summary>
    Public Function GetPipeMaterialMaster() As System.Data.DataTable

        ' Returns only the user material list, without merging in the fixed one.
        Return m_PipeMaterialTable.Copy

    End Function

    ''' <summary>
    ''' 固定配管材料テーブルの取得
    ''' </summary>
    Public Function GetFixedPipeMaterialMaster() As System.Data.DataTable

        ' The fixed list is used by IsFixedPipeMaterial and by AddNewPipeUse for rows marked
        ' 配管材料選択 True.
        Return m_FixedPipeMaterialTable.Copy

    End Function

    ''' <summary>
    ''' 接合種別テーブルの取得
    ''' </summary>
    Public Function GetConnectTypeMaster() As System.Data.DataTable

        Return m_ConnectTypeTable.Copy

    End Function

    ''' <summary>
    ''' 固定接合種別テーブルの取得
    ''' </summary>
    Public Function GetFixedConnectTypeMaster() As System.Data.DataTable

        Return m_FixedConnectTypeTable.Copy

    End Function

    ''' <summary>
    ''' 工事情報テーブルの取得
    ''' </summary>
    Public Function GetConstractionInfoMaster() As System.Data.DataTable

        ' Returns the whole construction-info table; FindConstractionInfo returns a single row.
        Return m_ConstractionInfoTable.Copy

    End Function

    ''' <summary>
    ''' レポート設定テーブルの取得
    ''' </summary>
    ''' <param name="const_name">工事名称</param>
    Public Function GetReportSetting(ByVal const_name As String) As System.Data.DataSet
        ' Starts from an empty DataSet, so any failure below returns a set with no tables. Callers
        ' test for a missing 配管用途テーブル to detect this.
        Dim ds As New System.Data.DataSet
        Try
            ds.RemotingFormat = SerializationFormat.Binary
            Dim f As BinaryFormatter = New BinaryFormatter
            ' Deserialization goes through DataFileBinder, unlike the master-data reads in
            ' ReadMasterData.
            f.Binder = New DataFileBinder
            Using fs As FileStream = System.IO.File.OpenRead(ModuleSystemSetting.GetReportSettingFilePath(const_name))
                If IsNothing(fs) = False Then
                    ds = CType(f.Deserialize(fs), System.Data.DataSet)
                    fs.Close()
                End If
            End Using
        Catch
        End Try
        ' Errors are swallowed, so a missing or unreadable file gives the same empty DataSet as a
        ' construction with no settings.
        Return ds
    End Function

    ''' <summary>
    ''' 固定配管材料チェック
    ''' </summary>
    ''' <param name="pipe_material">配管材料名称</param>
    Public Function IsFixedPipeMaterial(ByVal pipe_material As String) As Boolean

        '一覧取得
        Dim table As DataTable = GetFixedPipeMaterialMaster()
        '存在チェック
        Dim b As Boolean = False
        ' The match is an exact, case-sensitive name comparison against the fixed material names;
        ' user-added materials always give False.
        For Each row As DataRow In table.Rows
            If row("名称") = pipe_material Then
                b = True
                Exit For
            End If
        Next
        Return b

    End Function

    ''' <summary>
    ''' 固定接合種別チェック
    ''' </summary>
    ''' <param name="connect_type">接合種別名称</param>
    Public Function IsFixedConnectType(ByVal connect_type As String) As Boolean

        '一覧取得
        Dim table As DataTable = GetFixedConnectTypeMaster()
        '存在チェック
        Dim b As Boolean = False
        ' This works the same way for connection types: only names in the fixed list give True.
        For Each row As DataRow In table.Rows
            If row("名称") = connect_type Then
                b = True
                Exit For
            End If
        Next

        Return b

    End Function

    ''' <summary>
    ''' 新規配管用途登録
    ''' </summary>
    ''' <param name="pipe_use">配管用途名称</param>
    Public Function AddNewPipeUse(ByVal pipe_use As String) As Boolean

        ' Stays True unless a construction's setting fails to save; skipped folders do not change
        ' it.
        Dim b As Boolean = True

        'マスター取得
        Dim t_pipe_material As DataTable = GetPipeMaterialMaster()
        ' The fixed material list is read separately so that its rows can be marked as selected,
        ' while user materials are added unselected.
        Dim t_fixed_pipe_material As DataTable = GetFixedPipeMaterialMaster()
        ' Only the fixed connection types are paired with the new use; user-added connection types
        ' get no rows here.
        Dim t_connect_type As DataTable = GetFixedConnectTypeMaster()

        '工事毎にレポート設定を更新
        Dim const_dirs() As String = If(System.IO.Directory.Exists(ModuleSystemSetting.ReportDataDir), System.IO.Directory.GetDirectories(ModuleSystemSetting.ReportDataDir), New String() {})
        ' Each subfolder of ReportDataDir is treated as one construction, and its folder name is
        ' passed as the construction name. If the root folder does not exist, the loop runs zero
        ' times and the result is True.
        For Each path As String In const_dirs

            Dim const_name As String = System.IO.Path.GetFileName(path)
            Dim ds As DataSet = GetReportSetting(const_name)
            '帳票設定ファイルが無い、又は読めないフォルダは飛ばす
            If IsNothing(ds.Tables("配管用途テーブル")) Then
                ' A folder whose setting file is missing or unreadable comes back as an empty
                ' DataSet and is skipped rather than created.
                Continue For
            End If

            '固定項目
            For Each row1 As DataRow In t_fixed_pipe_material.Rows
                ' With the defaults, 8 fixed materials times 8 fixed connection types gives 64
                ' rows marked selected for the new use.
                For Each row2 As DataRow In t_connect_type.Rows
                    Dim row As DataRow = ds.Tables("配管用途テーブル").NewRow
                    row("配管用途") = pipe_use
                    row("配管材料") = row1("名称")
                    row("配管材料選択") = True
                    row("接合種別") = row2("名称")
                    ds.Tables("配管用途テーブル").Rows.Add(row)
                Next
            Next

            '普通項目
            For Each row1 As DataRow In t_pipe_material.Rows
                For Each row2 As DataRow In t_connect_type.Rows
                    Dim row As DataRow = ds.Tables("配管用途テーブル").NewRow
                    row("配管用途") = pipe_use
                    row("配管材料") = row1("名称")
                    ' User materials give another 8 rows each, unselected. With the eight default
                    ' user materials, that adds 64 more, for 128 rows per construction.
                    row("配管材料選択") = False
                    row("接合種別") = row2("名称")
                    ds.Tables("配管用途テーブル").Rows.Add(row)
                Next
            Next
            'データセットを上書き
            If UpdateReportSetting(const_name, ds) = False Then
                ' A failed save for one construction is recorded, but the remaining folders are
                ' still updated.
                b = False
            End If
        Next

        '完了
        Return b

    End Function

    ''' <summary>
    ''' 新規配管材料登録
    ''' </summary>
    ''' <param name="pipe_material">配管材料名称</param>
    Public Function AddNewPipeMaterial(ByVal pipe_material As String) As Boolean

        ' This works like AddNewPipeUse, but the new value fills the 配管材料 column and the loop runs
        ' over pipe uses.
        Dim b As Boolean = True

        'マスター取得
        Dim t_pipe_use As DataTable = GetPipeUseMaster()
        ' Only fixed connection types are paired with the new material.
        Dim t_connect_type As DataTable = GetFixedConnectTypeMaster()

        '工事毎にレポート設定を更新
        Dim const_dirs() As String = If(System.IO.Directory.Exists(ModuleSystemSetting.ReportDataDir), System.IO.Directory.GetDirectories(ModuleSystemSetting.ReportDataDir), New String() {})
        ' The construction folders are enumerated the same way as in AddNewPipeUse.
        For Each path As String In const_dirs

            Dim const_name As String = System.IO.Path.GetFileName(path)
            Dim ds As DataSet = GetReportSetting(const_name)
            '帳票設定ファイルが無い、又は読めないフォルダは飛ばす
            If IsNothing(ds.Tables("配管用途テーブル")) Then
                ' A folder whose setting file cannot be read is skipped.
                Continue For
            End If

            '普通項目
            For Each row1 As DataRow In t_pipe_use.Rows
                For Each row2 As DataRow In t_connect_type.Rows
                    Dim row As DataRow = ds.Tables("配管用途テーブル").NewRow
                    row("配管用途") = row1("名称")
                    row("配管材料") = pipe_material
                    ' Every row for a new material is unselected. With 21 fixed pipe uses, no user
                    ' uses and 8 fixed connection types, each construction gets 168 rows.
                    row("配管材料選択") = False
                    row("接合種別") = row2("名称")
                    ds.Tables("配管用途テーブル").Rows.Add(row)
                Next
            Next
            'データセットを上書き
            If UpdateReportSetting(const_name, ds) = False Then
                ' One failed save makes the result False, but the loop continues.
                b = False
            End If
        Next

        '完了
        Return b

    End Function

    ''' <summary>
    ''' タイトル項目追加
    ''' </summary>
    ''' <param name="table">テーブル情報</param>
    ''' <param name="title">タイトル名</param>
    Private Sub AddReportSettingTitle(ByRef table As DataTable, ByVal title As String)

        ' Each title row starts selected. The 選択 and タイトル column names must match the table built
        ' in GetDefaultReportSetting.
        Dim row As DataRow = table.NewRow
        row("選択") = True
        row("タイトル") = title
        table.Rows.Add(row)

    End Sub

    ''' <summary>
    ''' デフォルトレポート設定情報取得
    ''' </summary>
    Public Function GetDefaultReportSetting() As System.Data.DataSet

        ' The set holds three tables: タイトルテーブル, 備考テーブル and 配管用途テーブル. AddNewPipeUse and
        ' AddNewPipeMaterial later look up the last one by name and write its four columns, so
        ' those names must stay in step.
        Dim ds As New System.Data.DataSet

        'タイトルデータ
        Dim t_title As New DataTable("タイトルテーブル")
        t_title.Columns.Add(New DataColumn("選択", System.Type.GetType("System.Boolean")))
        t_title.Columns.Add(New DataColumn("タイトル", System.Type.GetType("System.String")))

        ' The six data-sheet titles are added in this order, all selected.
        AddReportSettingTitle(t_title, "水圧試験データシート")
        AddReportSettingTitle(t_title, "満水試験データシート")
        AddReportSettingTitle(t_title, "気密試験データシート")
        AddReportSettingTitle(t_title, "水圧・満水試験データシート")
        AddReportSettingTitle(t_title, "気密・水圧試験データシート")
        AddReportSettingTitle(t_title, "気密・満水試験データシート")
        ds.Tables.Add(t_title)

        '備考情報
        Dim t_bikou As New DataTable("備考テーブル")
        t_bikou.Columns.Add(New DataColumn("備考", System.Type.GetType("System.String")))
        ' The remarks table always starts with exactly one row holding an empty string.
        Dim row_b As DataRow = t_bikou.NewRow
        row_b("備考") = ""
        t_bikou.Rows.Add(row_b)
        ds.Tables.Add(t_bikou)

        '配管用途情報
        Dim t_connect As New DataTable("配管用途テーブル")
        ' These four columns are the ones AddNewPipeUse and AddNewPipeMaterial fill when they add
        ' rows to existing settings.
        t_connect.Columns.Add(New DataColumn("配管用途", System.Type.GetType("System.String")))
        t_connect.Columns.Add(New DataColumn("配管材料", System.Type.GetType("System.String")))
        t_connect.Columns.Add(New DataColumn("配管材料選択", System.Type.GetType("System.Boolean")))
        t_connect.Columns.Add(New DataColumn("接合種別", System.Type.GetType("System.String")))

        ' Pipe uses come from the merged list (fixed plus user), while materials come only from
        ' the user material table.
        Dim t_pipe_use As DataTable = GetPipeUseMaster()
        Dim t_pipe_material As DataTable = GetPipeMaterialMaster()
        ' This is the user connection-type list from GetConnectTypeMaster, not the fixed one used
        ' by AddNewPipeUse and AddNewPipeMaterial.
        Dim t_fixed_connect_type As DataTable = GetConnectTypeMaster()

        ' Every combination becomes one row. With 21 pipe uses, 8 materials and 8 connection
        ' types, the table has 1344 rows.
        For Each row1 As DataRow In t_pipe_use.Rows
            For Each row2 As DataRow In t_pipe_material.Rows
                For Each row3 As DataRow In t_fixed_connect_type.Rows
                    Dim row As DataRow = t_connect.NewRow
                    row("配管用途") = row1("名称")
                    row("配管材料") = row2("名称")
                    ' Every default row is selected, unlike rows added later for user materials.
                    row("配管材料選択") = True
                    row("接合種別") = row3("名称")
                    t_connect.Rows.Add(row)
                Next
            Next
        Next
        ds.Tables.Add(t_connect)

        ' The set is built in memory only; it is saved per construction through
        ' UpdateReportSetting.
        Return ds

    End Function

    ''' <summary>
    ''' 担当者名検索
    ''' </summary>
    ''' <param name="id">ID</param>
    ''' <param name="name">名前記憶変数</param>
    Public Function FindUserName(ByVal id As String, ByRef name As String) As Boolean

        ' On a miss, the result is False and the name is set to an empty string.
        Dim b As Boolean = True

        ' The ID is trimmed before the search, so " A01 " matches a stored A01; the caller's
        ' variable is not changed because it is passed ByVal.
        id = id.Trim

        '検索
        Dim rows() As DataRow = m_UserIdTable.Select("ID='" & Replace(id, "'", "''") & "'")
        ' The Select filter doubles single quotes, so a'b becomes 'a''b'. Only the first matching
        ' row is used when IDs repeat.
        If rows.Count > 0 Then
            name = rows(0)("名前")
        Else
            name = ""
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 担当者ID検索
    ''' </summary>
    ''' <param name="name">名前</param>
    ''' <param name="id">ID記憶変数</param>
    Public Function FindUserId(ByVal name As String, ByRef id As String) As Boolean

        ' The name is not trimmed here, unlike the ID in FindUserName, so surrounding spaces must
        ' match exactly.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_UserIdTable.Select("名前='" & Replace(name, "'", "''") & "'")
        If rows.Count > 0 Then
            id = rows(0)("ID")
        Else
            id = ""
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 建物種別名称検索(建物種別番号) 番号⇒名称
    ''' </summary>
    ''' <param name="no">建物種別番号</param>
    ''' <param name="name">建物種別名称記憶変数</param>
    Public Function FindBuildingTypeNameByNo(ByVal no As Integer, ByRef name As String) As Boolean

        ' Only the fixed building table is searched, so numbers 0 through 13 can match; user rows
        ' are never searched by number.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_FixedBuildingTypeTable.Select("登録No=" & no.ToString)
        ' For example, no=4 finds the fixed row 病院.
        If rows.Count > 0 Then
            name = rows(0)("名称")
        Else
            ' On a miss, the number itself is returned as text, so no=99 gives "99" and False.
            name = no.ToString
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 建物種別名称検索(建物キーワード) キーワード⇒名称
    ''' </summary>
    ''' <param name="keyword">建物種別キーワード</param>
    ''' <param name="name">建物種別名称記憶用変数</param>
    Public Function FindBuildingTypeNameByKeyword(ByVal keyword As String, ByRef name As String) As Boolean

        ' Only the user building table is searched, so the 固定 keyword on fixed rows is never
        ' matched here.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_BuildingTypeTable.Select("キーワード='" & Replace(keyword, "'", "''") & "'")
        If rows.Count > 0 Then
            name = rows(0)("名称")
        Else
            ' On a miss, the keyword itself is returned as the name, along with False.
            name = keyword
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 室種別名称検索(室種別番号) 番号⇒名称
    ''' </summary>
    ''' <param name="no">室種別番号</param>
    ''' <param name="name">室種別名称記憶変数</param>
    Public Function FindRoomTypeNameByNo(ByVal no As Integer, ByRef name As String) As Boolean

        ' Only the fixed room table is searched, so numbers 0 through 10 can match; a miss returns
        ' the number as text.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_FixedRoomTypeTable.Select("登録No=" & no.ToString)
        If rows.Count > 0 Then
            name = rows(0)("名称")
        Else
            name = no.ToString
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 室種別名称検索(室種別キーワード) キーワード⇒名称
    ''' </summary>
    ''' <param name="keyword">室種別キーワード</param>
    ''' <param name="name">室種別名称記憶用変数</param>
    Public Function FindRoomTypeNameByKeyword(ByVal keyword As String, ByRef name As String) As Boolean

        ' Only the user room table is searched; a miss returns the keyword as the name.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_RoomTypeTable.Select("キーワード='" & Replace(keyword, "'", "''") & "'")
        If rows.Count > 0 Then
            name = rows(0)("名称")
        Else
            name = keyword
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 配管用途名称検索(配管用途番号) 番号⇒名称
    ''' </summary>
    ''' <param name="no">配管用途番号</param>
    ''' <param name="name">配管用途名称記憶変数</param>
    Public Function FindPipeUseNameByNo(ByVal no As Integer, ByRef name As String) As Boolean

        ' Only the fixed pipe-use table is searched, so numbers 0 through 20 can match; a miss
        ' returns the number as text.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_FixedPipeUseTable.Select("登録No=" & no.ToString)
        If rows.Count > 0 Then
            name = rows(0)("名称")
        Else
            name = no.ToString
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 配管用途名称検索(配管用途キーワード) キーワード⇒名称
    ''' </summary>
    ''' <param name="keyword">配管用途キーワード</param>
    ''' <param name="name">配管用途名称記憶用変数</param>
    Public Function FindPipeUseNameByKeyword(ByVal keyword As String, ByRef name As String) As Boolean

        ' Only the user pipe-use table is searched; a miss returns the keyword as the name.
        Dim b As Boolean = True

        '検索
        Dim rows() As DataRow = m_PipeUseTable.Select("キーワード='" & Replace(keyword, "'", "''") & "'")
        If rows.Count > 0 Then
            name = rows(0)("名称")
        Else
            name = keyword
            b = False
        End If

        Return b

    End Function

    ''' <summary>
    ''' 工事情報テーブル検索
    ''' </summary>
    ''' <param name="const_name">工事名称</param>
    Public Function FindConstractionInfo(ByVal const_name As String) As System.Data.DataTable

        'レイアウトだけコピー
        Dim dt As DataTable = m_ConstractionInfoTable.Copy
        ' Copying and then clearing gives an empty table with the same columns, so the caller gets
        ' the layout even when nothing matches.
        dt.Clear()
        Try
            '検索
            Dim rows() As DataRow = m_ConstractionInfoTable.Select("工事名称='" & Replace(const_name, "'", "''") & "'")
            If rows.Count > 0 Then
                '内容コピー
                Dim row As System.Data.DataRow = dt.NewRow
                ' Only the first row with the same construction name is copied, so the result
                ' holds at most one row.
                row.ItemArray = rows(0).ItemArray.Clone
                dt.Rows.Add(row)
            End If
        Catch ex As Exception
        End Try
        ' Any exception leaves the empty table, so a failed search looks the same as no match.
        Return dt

    End Function


End Module

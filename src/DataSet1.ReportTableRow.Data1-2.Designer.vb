Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReportTableRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 試験会社() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.試験会社Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '試験会社' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.試験会社Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 試験会社責任者() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.試験会社責任者Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '試験会社責任者' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.試験会社責任者Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 帳票タイトル() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.帳票タイトルColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '帳票タイトル' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.帳票タイトルColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _棟_工区_建物用途() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable._棟_工区_建物用途Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '棟・工区・建物用途' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable._棟_工区_建物用途Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 帳票書式別データ1() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.帳票書式別データ1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '帳票書式別データ1' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.帳票書式別データ1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ページ() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.ページColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'ページ' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.ページColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_試験種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_試験種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_試験種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_試験種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_帳票書式別データ2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_帳票書式別データ2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_帳票書式別データ2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_帳票書式別データ2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_接合種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_接合種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_接合種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_接合種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_配管材料() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_配管材料Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_配管材料' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_配管材料Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_配管延長() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_配管延長Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_配管延長' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_配管延長Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_接合数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_接合数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_接合数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_接合数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_漏水数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_漏水数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_漏水数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_漏水数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_試験開始日時() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_試験開始日時Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_試験開始日時' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_試験開始日時Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_判定() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_判定Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_判定' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_判定Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_グラフ() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_グラフColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_グラフ' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_グラフColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_試験担当者() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_試験担当者Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_試験担当者' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_試験担当者Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_試験時間_判定基準() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_試験時間_判定基準Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_試験時間_判定基準' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_試験時間_判定基準Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_測定結果() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_測定結果Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_測定結果' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_測定結果Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_試験器シリアル() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_試験器シリアルColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_試験器シリアル' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_試験器シリアルColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_備考() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_備考Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_備考' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_備考Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_写真() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_写真Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_写真' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_写真Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_試験種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_試験種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_試験種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_試験種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_帳票書式別データ2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_帳票書式別データ2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_帳票書式別データ2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_帳票書式別データ2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_接合種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_接合種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_接合種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_接合種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_配管材料() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_配管材料Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_配管材料' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_配管材料Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_配管延長() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_配管延長Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_配管延長' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_配管延長Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_接合数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_接合数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_接合数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_接合数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_漏水数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_漏水数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_漏水数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_漏水数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_試験開始日時() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_試験開始日時Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_試験開始日時' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_試験開始日時Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_判定() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_判定Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_判定' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_判定Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_グラフ() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_グラフColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_グラフ' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_グラフColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_試験担当者() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_試験担当者Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_試験担当者' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_試験担当者Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_試験時間_判定基準() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_試験時間_判定基準Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_試験時間_判定基準' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_試験時間_判定基準Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_測定結果() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_測定結果Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_測定結果' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_測定結果Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_試験器シリアル() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_試験器シリアルColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_試験器シリアル' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_試験器シリアルColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_備考() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_備考Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_備考' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_備考Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_写真() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_写真Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_写真' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_写真Column) = value
            End Set
        End Property
        
    End Class
    
End Class

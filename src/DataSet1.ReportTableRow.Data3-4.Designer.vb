Option Strict Off
Option Explicit On

Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReportTableRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_試験種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_試験種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_試験種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_試験種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_帳票書式別データ2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_帳票書式別データ2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_帳票書式別データ2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_帳票書式別データ2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_接合種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_接合種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_接合種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_接合種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_配管材料() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_配管材料Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_配管材料' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_配管材料Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_配管延長() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_配管延長Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_配管延長' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_配管延長Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_接合数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_接合数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_接合数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_接合数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_漏水数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_漏水数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_漏水数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_漏水数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_試験開始日時() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_試験開始日時Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_試験開始日時' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_試験開始日時Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_判定() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_判定Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_判定' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_判定Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_グラフ() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_グラフColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_グラフ' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_グラフColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_試験担当者() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_試験担当者Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_試験担当者' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_試験担当者Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_試験時間_判定基準() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_試験時間_判定基準Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_試験時間_判定基準' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_試験時間_判定基準Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_測定結果() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_測定結果Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_測定結果' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_測定結果Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_試験器シリアル() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_試験器シリアルColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_試験器シリアル' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_試験器シリアルColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_備考() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_備考Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_備考' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_備考Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_写真() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_写真Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_写真' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_写真Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_試験種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_試験種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_試験種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_試験種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_帳票書式別データ2() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_帳票書式別データ2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_帳票書式別データ2' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_帳票書式別データ2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_接合種別() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_接合種別Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_接合種別' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_接合種別Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_配管材料() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_配管材料Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_配管材料' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_配管材料Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_配管延長() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_配管延長Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_配管延長' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_配管延長Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_接合数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_接合数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_接合数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_接合数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_漏水数() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_漏水数Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_漏水数' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_漏水数Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_試験開始日時() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_試験開始日時Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_試験開始日時' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_試験開始日時Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_判定() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_判定Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_判定' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_判定Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_グラフ() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_グラフColumn),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_グラフ' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_グラフColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_試験担当者() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_試験担当者Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_試験担当者' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_試験担当者Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_試験時間_判定基準() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_試験時間_判定基準Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_試験時間_判定基準' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_試験時間_判定基準Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_測定結果() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_測定結果Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_測定結果' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_測定結果Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_試験器シリアル() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_試験器シリアルColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_試験器シリアル' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_試験器シリアルColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_備考() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_備考Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_備考' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_備考Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_写真() As Byte()
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_写真Column),Byte())
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_写真' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_写真Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ1_帳票書式別データ3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ1_帳票書式別データ3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ1_帳票書式別データ3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ1_帳票書式別データ3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ2_帳票書式別データ3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ2_帳票書式別データ3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ2_帳票書式別データ3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ2_帳票書式別データ3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ3_帳票書式別データ3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ3_帳票書式別データ3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ3_帳票書式別データ3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ3_帳票書式別データ3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property データ4_帳票書式別データ3() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.データ4_帳票書式別データ3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 'データ4_帳票書式別データ3' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.データ4_帳票書式別データ3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is帳票書式Null() As Boolean
            Return Me.IsNull(Me.tableReportTable.帳票書式Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set帳票書式Null()
            Me(Me.tableReportTable.帳票書式Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function Is工事名称Null() As Boolean
            Return Me.IsNull(Me.tableReportTable.工事名称Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub Set工事名称Null()
            Me(Me.tableReportTable.工事名称Column) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class

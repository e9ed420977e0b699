Option Strict Off
Option Explicit On

Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Private tableReportTable As ReportTableDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public ReadOnly Property ReportTable() As ReportTableDataTable
        Get
            Return Me.tableReportTable
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Private Sub InitClass()
        Me.DataSetName = "DataSet1"
        Me.tableReportTable = New ReportTableDataTable()
        MyBase.Tables.Add(Me.tableReportTable)
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Delegate Sub ReportTableRowChangeEventHandler(ByVal sender As Object, ByVal e As ReportTableRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Class ReportTableRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As ReportTableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New(ByVal row As ReportTableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Row() As ReportTableRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Partial Public Class ReportTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReportTableRow)
        
        Private column帳票書式 As Global.System.Data.DataColumn
        
        Private column工事名称 As Global.System.Data.DataColumn
        
        Private column工事会社 As Global.System.Data.DataColumn
        
        Private column工事会社責任者 As Global.System.Data.DataColumn
        
        Private column試験会社 As Global.System.Data.DataColumn
        
        Private column試験会社責任者 As Global.System.Data.DataColumn
        
        Private column帳票タイトル As Global.System.Data.DataColumn
        
        Private _column棟_工区_建物用途 As Global.System.Data.DataColumn
        
        Private column帳票書式別データ1 As Global.System.Data.DataColumn
        
        Private columnページ As Global.System.Data.DataColumn
        
        Private columnデータ1_試験種別 As Global.System.Data.DataColumn
        
        Private columnデータ1_帳票書式別データ2 As Global.System.Data.DataColumn
        
        Private columnデータ1_接合種別 As Global.System.Data.DataColumn
        
        Private columnデータ1_配管材料 As Global.System.Data.DataColumn
        
        Private columnデータ1_配管延長 As Global.System.Data.DataColumn
        
        Private columnデータ1_接合数 As Global.System.Data.DataColumn
        
        Private columnデータ1_漏水数 As Global.System.Data.DataColumn
        
        Private columnデータ1_試験開始日時 As Global.System.Data.DataColumn
        
        Private columnデータ1_判定 As Global.System.Data.DataColumn
        
        Private columnデータ1_グラフ As Global.System.Data.DataColumn
        
        Private columnデータ1_試験担当者 As Global.System.Data.DataColumn
        
        Private columnデータ1_試験時間_判定基準 As Global.System.Data.DataColumn
        
        Private columnデータ1_測定結果 As Global.System.Data.DataColumn
        
        Private columnデータ1_試験器シリアル As Global.System.Data.DataColumn
        
        Private columnデータ1_備考 As Global.System.Data.DataColumn
        
        Private columnデータ1_写真 As Global.System.Data.DataColumn
        
        Private columnデータ2_試験種別 As Global.System.Data.DataColumn
        
        Private columnデータ2_帳票書式別データ2 As Global.System.Data.DataColumn
        
        Private columnデータ2_接合種別 As Global.System.Data.DataColumn
        
        Private columnデータ2_配管材料 As Global.System.Data.DataColumn
        
        Private columnデータ2_配管延長 As Global.System.Data.DataColumn
        
        Private columnデータ2_接合数 As Global.System.Data.DataColumn
        
        Private columnデータ2_漏水数 As Global.System.Data.DataColumn
        
        Private columnデータ2_試験開始日時 As Global.System.Data.DataColumn
        
        Private columnデータ2_判定 As Global.System.Data.DataColumn
        
        Private columnデータ2_グラフ As Global.System.Data.DataColumn
        
        Private columnデータ2_試験担当者 As Global.System.Data.DataColumn
        
        Private columnデータ2_試験時間_判定基準 As Global.System.Data.DataColumn
        
        Private columnデータ2_測定結果 As Global.System.Data.DataColumn
        
        Private columnデータ2_試験器シリアル As Global.System.Data.DataColumn
        
        Private columnデータ2_備考 As Global.System.Data.DataColumn
        
        Private columnデータ2_写真 As Global.System.Data.DataColumn
        
        Private columnデータ3_試験種別 As Global.System.Data.DataColumn
        
        Private columnデータ3_帳票書式別データ2 As Global.System.Data.DataColumn
        
        Private columnデータ3_接合種別 As Global.System.Data.DataColumn
        
        Private columnデータ3_配管材料 As Global.System.Data.DataColumn
        
        Private columnデータ3_配管延長 As Global.System.Data.DataColumn
        
        Private columnデータ3_接合数 As Global.System.Data.DataColumn
        
        Private columnデータ3_漏水数 As Global.System.Data.DataColumn
        
        Private columnデータ3_試験開始日時 As Global.System.Data.DataColumn
        
        Private columnデータ3_判定 As Global.System.Data.DataColumn
        
        Private columnデータ3_グラフ As Global.System.Data.DataColumn
        
        Private columnデータ3_試験担当者 As Global.System.Data.DataColumn
        
        Private columnデータ3_試験時間_判定基準 As Global.System.Data.DataColumn
        
        Private columnデータ3_測定結果 As Global.System.Data.DataColumn
        
        Private columnデータ3_試験器シリアル As Global.System.Data.DataColumn
        
        Private columnデータ3_備考 As Global.System.Data.DataColumn
        
        Private columnデータ3_写真 As Global.System.Data.DataColumn
        
        Private columnデータ4_試験種別 As Global.System.Data.DataColumn
        
        Private columnデータ4_帳票書式別データ2 As Global.System.Data.DataColumn
        
        Private columnデータ4_接合種別 As Global.System.Data.DataColumn
        
        Private columnデータ4_配管材料 As Global.System.Data.DataColumn
        
        Private columnデータ4_配管延長 As Global.System.Data.DataColumn
        
        Private columnデータ4_接合数 As Global.System.Data.DataColumn
        
        Private columnデータ4_漏水数 As Global.System.Data.DataColumn
        
        Private columnデータ4_試験開始日時 As Global.System.Data.DataColumn
        
        Private columnデータ4_判定 As Global.System.Data.DataColumn
        
        Private columnデータ4_グラフ As Global.System.Data.DataColumn
        
        Private columnデータ4_試験担当者 As Global.System.Data.DataColumn
        
        Private columnデータ4_試験時間_判定基準 As Global.System.Data.DataColumn
        
        Private columnデータ4_測定結果 As Global.System.Data.DataColumn
        
        Private columnデータ4_試験器シリアル As Global.System.Data.DataColumn
        
        Private columnデータ4_備考 As Global.System.Data.DataColumn
        
        Private columnデータ4_写真 As Global.System.Data.DataColumn
        
        Private columnデータ1_帳票書式別データ3 As Global.System.Data.DataColumn
        
        Private columnデータ2_帳票書式別データ3 As Global.System.Data.DataColumn
        
        Private columnデータ3_帳票書式別データ3 As Global.System.Data.DataColumn
        
        Private columnデータ4_帳票書式別データ3 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "ReportTable"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 帳票書式Column() As Global.System.Data.DataColumn
            Get
                Return Me.column帳票書式
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 工事名称Column() As Global.System.Data.DataColumn
            Get
                Return Me.column工事名称
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 工事会社Column() As Global.System.Data.DataColumn
            Get
                Return Me.column工事会社
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 工事会社責任者Column() As Global.System.Data.DataColumn
            Get
                Return Me.column工事会社責任者
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 試験会社Column() As Global.System.Data.DataColumn
            Get
                Return Me.column試験会社
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 試験会社責任者Column() As Global.System.Data.DataColumn
            Get
                Return Me.column試験会社責任者
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 帳票タイトルColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column帳票タイトル
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property _棟_工区_建物用途Column() As Global.System.Data.DataColumn
            Get
                Return Me._column棟_工区_建物用途
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property 帳票書式別データ1Column() As Global.System.Data.DataColumn
            Get
                Return Me.column帳票書式別データ1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property ページColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnページ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_試験種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_試験種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_帳票書式別データ2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_帳票書式別データ2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_接合種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_接合種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_配管材料Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_配管材料
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_配管延長Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_配管延長
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_接合数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_接合数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_漏水数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_漏水数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_試験開始日時Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_試験開始日時
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_判定Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_判定
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_グラフColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_グラフ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_試験担当者Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_試験担当者
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_試験時間_判定基準Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_試験時間_判定基準
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_測定結果Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_測定結果
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_試験器シリアルColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_試験器シリアル
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_備考Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_備考
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_写真Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_写真
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_試験種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_試験種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_帳票書式別データ2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_帳票書式別データ2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_接合種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_接合種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_配管材料Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_配管材料
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_配管延長Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_配管延長
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_接合数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_接合数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_漏水数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_漏水数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_試験開始日時Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_試験開始日時
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_判定Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_判定
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_グラフColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_グラフ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_試験担当者Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_試験担当者
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_試験時間_判定基準Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_試験時間_判定基準
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_測定結果Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_測定結果
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_試験器シリアルColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_試験器シリアル
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_備考Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_備考
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_写真Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_写真
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_試験種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_試験種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_帳票書式別データ2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_帳票書式別データ2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_接合種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_接合種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_配管材料Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_配管材料
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_配管延長Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_配管延長
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_接合数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_接合数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_漏水数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_漏水数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_試験開始日時Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_試験開始日時
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_判定Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_判定
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_グラフColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_グラフ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_試験担当者Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_試験担当者
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_試験時間_判定基準Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_試験時間_判定基準
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_測定結果Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_測定結果
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_試験器シリアルColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_試験器シリアル
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_備考Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_備考
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_写真Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_写真
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_試験種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_試験種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_帳票書式別データ2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_帳票書式別データ2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_接合種別Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_接合種別
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_配管材料Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_配管材料
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_配管延長Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_配管延長
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_接合数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_接合数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_漏水数Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_漏水数
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_試験開始日時Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_試験開始日時
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_判定Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_判定
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_グラフColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_グラフ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_試験担当者Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_試験担当者
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_試験時間_判定基準Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_試験時間_判定基準
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_測定結果Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_測定結果
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_試験器シリアルColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_試験器シリアル
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_備考Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_備考
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_写真Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_写真
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ1_帳票書式別データ3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ1_帳票書式別データ3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ2_帳票書式別データ3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ2_帳票書式別データ3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ3_帳票書式別データ3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ3_帳票書式別データ3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public ReadOnly Property データ4_帳票書式別データ3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnデータ4_帳票書式別データ3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As ReportTableRow
            Get
                Return CType(Me.Rows(index),ReportTableRow)
            End Get
        End Property
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportTableRowChanging As ReportTableRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportTableRowChanged As ReportTableRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportTableRowDeleting As ReportTableRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ReportTableRowDeleted As ReportTableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddReportTableRow(ByVal row As ReportTableRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddReportTableRow( _
                    ByVal 帳票書式 As String,  _
                    ByVal 工事名称 As String,  _
                    ByVal 工事会社 As String,  _
                    ByVal 工事会社責任者 As String,  _
                    ByVal 試験会社 As String,  _
                    ByVal 試験会社責任者 As String,  _
                    ByVal 帳票タイトル As String,  _
                    ByVal _棟_工区_建物用途 As String,  _
                    ByVal 帳票書式別データ1 As String,  _
                    ByVal ページ As String,  _
                    ByVal データ1_試験種別 As String,  _
                    ByVal データ1_帳票書式別データ2 As String,  _
                    ByVal データ1_接合種別 As String,  _
                    ByVal データ1_配管材料 As String,  _
                    ByVal データ1_配管延長 As String,  _
                    ByVal データ1_接合数 As String,  _
                    ByVal データ1_漏水数 As String,  _
                    ByVal データ1_試験開始日時 As String,  _
                    ByVal データ1_判定 As String,  _
                    ByVal データ1_グラフ() As Byte,  _
                    ByVal データ1_試験担当者 As String,  _
                    ByVal データ1_試験時間_判定基準 As String,  _
                    ByVal データ1_測定結果 As String,  _
                    ByVal データ1_試験器シリアル As String,  _
                    ByVal データ1_備考 As String,  _
                    ByVal データ1_写真() As Byte,  _
                    ByVal データ2_試験種別 As String,  _
                    ByVal データ2_帳票書式別データ2 As String,  _
                    ByVal データ2_接合種別 As String,  _
                    ByVal データ2_配管材料 As String,  _
                    ByVal データ2_配管延長 As String,  _
                    ByVal データ2_接合数 As String,  _
                    ByVal データ2_漏水数 As String,  _
                    ByVal データ2_試験開始日時 As String,  _
                    ByVal データ2_判定 As String,  _
                    ByVal データ2_グラフ() As Byte,  _
                    ByVal データ2_試験担当者 As String,  _
                    ByVal データ2_試験時間_判定基準 As String,  _
                    ByVal データ2_測定結果 As String,  _
                    ByVal データ2_試験器シリアル As String,  _
                    ByVal データ2_備考 As String,  _
                    ByVal データ2_写真() As Byte,  _
                    ByVal データ3_試験種別 As String,  _
                    ByVal データ3_帳票書式別データ2 As String,  _
                    ByVal データ3_接合種別 As String,  _
                    ByVal データ3_配管材料 As String,  _
                    ByVal データ3_配管延長 As String,  _
                    ByVal データ3_接合数 As String,  _
                    ByVal データ3_漏水数 As String,  _
                    ByVal データ3_試験開始日時 As String,  _
                    ByVal データ3_判定 As String,  _
                    ByVal データ3_グラフ() As Byte,  _
                    ByVal データ3_試験担当者 As String,  _
                    ByVal データ3_試験時間_判定基準 As String,  _
                    ByVal データ3_測定結果 As String,  _
                    ByVal データ3_試験器シリアル As String,  _
                    ByVal データ3_備考 As String,  _
                    ByVal データ3_写真() As Byte,  _
                    ByVal データ4_試験種別 As String,  _
                    ByVal データ4_帳票書式別データ2 As String,  _
                    ByVal データ4_接合種別 As String,  _
                    ByVal データ4_配管材料 As String,  _
                    ByVal データ4_配管延長 As String,  _
                    ByVal データ4_接合数 As String,  _
                    ByVal データ4_漏水数 As String,  _
                    ByVal データ4_試験開始日時 As String,  _
                    ByVal データ4_判定 As String,  _
                    ByVal データ4_グラフ() As Byte,  _
                    ByVal データ4_試験担当者 As String,  _
                    ByVal データ4_試験時間_判定基準 As String,  _
                    ByVal データ4_測定結果 As String,  _
                    ByVal データ4_試験器シリアル As String,  _
                    ByVal データ4_備考 As String,  _
                    ByVal データ4_写真() As Byte,  _
                    ByVal データ1_帳票書式別データ3 As String,  _
                    ByVal データ2_帳票書式別データ3 As String,  _
                    ByVal データ3_帳票書式別データ3 As String,  _
                    ByVal データ4_帳票書式別データ3 As String) As ReportTableRow
            Dim rowReportTableRow As ReportTableRow = CType(Me.NewRow,ReportTableRow)
            Dim columnValuesArray() As Object = New Object() {帳票書式, 工事名称, 工事会社, 工事会社責任者, 試験会社, 試験会社責任者, 帳票タイトル, _棟_工区_建物用途, 帳票書式別データ1, ページ, データ1_試験種別, データ1_帳票書式別データ2, データ1_接合種別, データ1_配管材料, データ1_配管延長, データ1_接合数, データ1_漏水数, データ1_試験開始日時, データ1_判定, データ1_グラフ, データ1_試験担当者, データ1_試験時間_判定基準, データ1_測定結果, データ1_試験器シリアル, データ1_備考, データ1_写真, データ2_試験種別, データ2_帳票書式別データ2, データ2_接合種別, データ2_配管材料, データ2_配管延長, データ2_接合数, データ2_漏水数, データ2_試験開始日時, データ2_判定, データ2_グラフ, データ2_試験担当者, データ2_試験時間_判定基準, データ2_測定結果, データ2_試験器シリアル, データ2_備考, データ2_写真, データ3_試験種別, データ3_帳票書式別データ2, データ3_接合種別, データ3_配管材料, データ3_配管延長, データ3_接合数, データ3_漏水数, データ3_試験開始日時, データ3_判定, データ3_グラフ, データ3_試験担当者, データ3_試験時間_判定基準, データ3_測定結果, データ3_試験器シリアル, データ3_備考, データ3_写真, データ4_試験種別, データ4_帳票書式別データ2, データ4_接合種別, データ4_配管材料, データ4_配管延長, データ4_接合数, データ4_漏水数, データ4_試験開始日時, データ4_判定, データ4_グラフ, データ4_試験担当者, データ4_試験時間_判定基準, データ4_測定結果, データ4_試験器シリアル, データ4_備考, データ4_写真, データ1_帳票書式別データ3, データ2_帳票書式別データ3, データ3_帳票書式別データ3, データ4_帳票書式別データ3}
            rowReportTableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowReportTableRow)
            Return rowReportTableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ReportTableDataTable = CType(MyBase.Clone,ReportTableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ReportTableDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.column帳票書式 = MyBase.Columns("帳票書式")
            Me.column工事名称 = MyBase.Columns("工事名称")
            Me.column工事会社 = MyBase.Columns("工事会社")
            Me.column工事会社責任者 = MyBase.Columns("工事会社責任者")
            Me.column試験会社 = MyBase.Columns("試験会社")
            Me.column試験会社責任者 = MyBase.Columns("試験会社責任者")
            Me.column帳票タイトル = MyBase.Columns("帳票タイトル")
            Me._column棟_工区_建物用途 = MyBase.Columns("棟・工区・建物用途")
            Me.column帳票書式別データ1 = MyBase.Columns("帳票書式別データ1")
            Me.columnページ = MyBase.Columns("ページ")
            Me.columnデータ1_試験種別 = MyBase.Columns("データ1_試験種別")
            Me.columnデータ1_帳票書式別データ2 = MyBase.Columns("データ1_帳票書式別データ2")
            Me.columnデータ1_接合種別 = MyBase.Columns("データ1_接合種別")
            Me.columnデータ1_配管材料 = MyBase.Columns("データ1_配管材料")
            Me.columnデータ1_配管延長 = MyBase.Columns("データ1_配管延長")
            Me.columnデータ1_接合数 = MyBase.Columns("データ1_接合数")
            Me.columnデータ1_漏水数 = MyBase.Columns("データ1_漏水数")
            Me.columnデータ1_試験開始日時 = MyBase.Columns("データ1_試験開始日時")
            Me.columnデータ1_判定 = MyBase.Columns("データ1_判定")
            Me.columnデータ1_グラフ = MyBase.Columns("データ1_グラフ")
            Me.columnデータ1_試験担当者 = MyBase.Columns("データ1_試験担当者")
            Me.columnデータ1_試験時間_判定基準 = MyBase.Columns("データ1_試験時間_判定基準")
            Me.columnデータ1_測定結果 = MyBase.Columns("データ1_測定結果")
            Me.columnデータ1_試験器シリアル = MyBase.Columns("データ1_試験器シリアル")
            Me.columnデータ1_備考 = MyBase.Columns("データ1_備考")
            Me.columnデータ1_写真 = MyBase.Columns("データ1_写真")
            Me.columnデータ2_試験種別 = MyBase.Columns("データ2_試験種別")
            Me.columnデータ2_帳票書式別データ2 = MyBase.Columns("データ2_帳票書式別データ2")
            Me.columnデータ2_接合種別 = MyBase.Columns("データ2_接合種別")
            Me.columnデータ2_配管材料 = MyBase.Columns("データ2_配管材料")
            Me.columnデータ2_配管延長 = MyBase.Columns("データ2_配管延長")
            Me.columnデータ2_接合数 = MyBase.Columns("データ2_接合数")
            Me.columnデータ2_漏水数 = MyBase.Columns("データ2_漏水数")
            Me.columnデータ2_試験開始日時 = MyBase.Columns("データ2_試験開始日時")
            Me.columnデータ2_判定 = MyBase.Columns("データ2_判定")
            Me.columnデータ2_グラフ = MyBase.Columns("データ2_グラフ")
            Me.columnデータ2_試験担当者 = MyBase.Columns("データ2_試験担当者")
            Me.columnデータ2_試験時間_判定基準 = MyBase.Columns("データ2_試験時間_判定基準")
            Me.columnデータ2_測定結果 = MyBase.Columns("データ2_測定結果")
            Me.columnデータ2_試験器シリアル = MyBase.Columns("データ2_試験器シリアル")
            Me.columnデータ2_備考 = MyBase.Columns("データ2_備考")
            Me.columnデータ2_写真 = MyBase.Columns("データ2_写真")
            Me.columnデータ3_試験種別 = MyBase.Columns("データ3_試験種別")
            Me.columnデータ3_帳票書式別データ2 = MyBase.Columns("データ3_帳票書式別データ2")
            Me.columnデータ3_接合種別 = MyBase.Columns("データ3_接合種別")
            Me.columnデータ3_配管材料 = MyBase.Columns("データ3_配管材料")
            Me.columnデータ3_配管延長 = MyBase.Columns("データ3_配管延長")
            Me.columnデータ3_接合数 = MyBase.Columns("データ3_接合数")
            Me.columnデータ3_漏水数 = MyBase.Columns("データ3_漏水数")
            Me.columnデータ3_試験開始日時 = MyBase.Columns("データ3_試験開始日時")
            Me.columnデータ3_判定 = MyBase.Columns("データ3_判定")
            Me.columnデータ3_グラフ = MyBase.Columns("データ3_グラフ")
            Me.columnデータ3_試験担当者 = MyBase.Columns("データ3_試験担当者")
            Me.columnデータ3_試験時間_判定基準 = MyBase.Columns("データ3_試験時間_判定基準")
            Me.columnデータ3_測定結果 = MyBase.Columns("データ3_測定結果")
            Me.columnデータ3_試験器シリアル = MyBase.Columns("データ3_試験器シリアル")
            Me.columnデータ3_備考 = MyBase.Columns("データ3_備考")
            Me.columnデータ3_写真 = MyBase.Columns("データ3_写真")
            Me.columnデータ4_試験種別 = MyBase.Columns("データ4_試験種別")
            Me.columnデータ4_帳票書式別データ2 = MyBase.Columns("データ4_帳票書式別データ2")
            Me.columnデータ4_接合種別 = MyBase.Columns("データ4_接合種別")
            Me.columnデータ4_配管材料 = MyBase.Columns("データ4_配管材料")
            Me.columnデータ4_配管延長 = MyBase.Columns("データ4_配管延長")
            Me.columnデータ4_接合数 = MyBase.Columns("データ4_接合数")
            Me.columnデータ4_漏水数 = MyBase.Columns("データ4_漏水数")
            Me.columnデータ4_試験開始日時 = MyBase.Columns("データ4_試験開始日時")
            Me.columnデータ4_判定 = MyBase.Columns("データ4_判定")
            Me.columnデータ4_グラフ = MyBase.Columns("データ4_グラフ")
            Me.columnデータ4_試験担当者 = MyBase.Columns("データ4_試験担当者")
            Me.columnデータ4_試験時間_判定基準 = MyBase.Columns("データ4_試験時間_判定基準")
            Me.columnデータ4_測定結果 = MyBase.Columns("データ4_測定結果")
            Me.columnデータ4_試験器シリアル = MyBase.Columns("データ4_試験器シリアル")
            Me.columnデータ4_備考 = MyBase.Columns("データ4_備考")
            Me.columnデータ4_写真 = MyBase.Columns("データ4_写真")
            Me.columnデータ1_帳票書式別データ3 = MyBase.Columns("データ1_帳票書式別データ3")
            Me.columnデータ2_帳票書式別データ3 = MyBase.Columns("データ2_帳票書式別データ3")
            Me.columnデータ3_帳票書式別データ3 = MyBase.Columns("データ3_帳票書式別データ3")
            Me.columnデータ4_帳票書式別データ3 = MyBase.Columns("データ4_帳票書式別データ3")
        End Sub
        
    End Class
    
End Class

Partial Public Class DataSet1
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ReportTableDataTable
        Inherits Global.System.Data.TypedTableBase(Of ReportTableRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.column帳票書式 = New Global.System.Data.DataColumn("帳票書式", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column帳票書式)
            Me.column工事名称 = New Global.System.Data.DataColumn("工事名称", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column工事名称)
            Me.column工事会社 = New Global.System.Data.DataColumn("工事会社", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column工事会社)
            Me.column工事会社責任者 = New Global.System.Data.DataColumn("工事会社責任者", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column工事会社責任者)
            Me.column試験会社 = New Global.System.Data.DataColumn("試験会社", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column試験会社)
            Me.column試験会社責任者 = New Global.System.Data.DataColumn("試験会社責任者", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column試験会社責任者)
            Me.column帳票タイトル = New Global.System.Data.DataColumn("帳票タイトル", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column帳票タイトル)
            Me._column棟_工区_建物用途 = New Global.System.Data.DataColumn("棟・工区・建物用途", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._column棟_工区_建物用途.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_column棟_工区_建物用途")
            Me._column棟_工区_建物用途.ExtendedProperties.Add("Generator_UserColumnName", "棟・工区・建物用途")
            MyBase.Columns.Add(Me._column棟_工区_建物用途)
            Me.column帳票書式別データ1 = New Global.System.Data.DataColumn("帳票書式別データ1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column帳票書式別データ1)
            Me.columnページ = New Global.System.Data.DataColumn("ページ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnページ)
            Me.columnデータ1_試験種別 = New Global.System.Data.DataColumn("データ1_試験種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_試験種別)
            Me.columnデータ1_帳票書式別データ2 = New Global.System.Data.DataColumn("データ1_帳票書式別データ2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_帳票書式別データ2)
            Me.columnデータ1_接合種別 = New Global.System.Data.DataColumn("データ1_接合種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_接合種別)
            Me.columnデータ1_配管材料 = New Global.System.Data.DataColumn("データ1_配管材料", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_配管材料)
            Me.columnデータ1_配管延長 = New Global.System.Data.DataColumn("データ1_配管延長", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_配管延長)
            Me.columnデータ1_接合数 = New Global.System.Data.DataColumn("データ1_接合数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_接合数)
            Me.columnデータ1_漏水数 = New Global.System.Data.DataColumn("データ1_漏水数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_漏水数)
            Me.columnデータ1_試験開始日時 = New Global.System.Data.DataColumn("データ1_試験開始日時", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_試験開始日時)
            Me.columnデータ1_判定 = New Global.System.Data.DataColumn("データ1_判定", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_判定)
            Me.columnデータ1_グラフ = New Global.System.Data.DataColumn("データ1_グラフ", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_グラフ)
            Me.columnデータ1_試験担当者 = New Global.System.Data.DataColumn("データ1_試験担当者", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_試験担当者)
            Me.columnデータ1_試験時間_判定基準 = New Global.System.Data.DataColumn("データ1_試験時間_判定基準", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_試験時間_判定基準)
            Me.columnデータ1_測定結果 = New Global.System.Data.DataColumn("データ1_測定結果", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_測定結果)
            Me.columnデータ1_試験器シリアル = New Global.System.Data.DataColumn("データ1_試験器シリアル", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_試験器シリアル)
            Me.columnデータ1_備考 = New Global.System.Data.DataColumn("データ1_備考", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_備考)
            Me.columnデータ1_写真 = New Global.System.Data.DataColumn("データ1_写真", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_写真)
            Me.columnデータ2_試験種別 = New Global.System.Data.DataColumn("データ2_試験種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_試験種別)
            Me.columnデータ2_帳票書式別データ2 = New Global.System.Data.DataColumn("データ2_帳票書式別データ2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_帳票書式別データ2)
            Me.columnデータ2_接合種別 = New Global.System.Data.DataColumn("データ2_接合種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_接合種別)
            Me.columnデータ2_配管材料 = New Global.System.Data.DataColumn("データ2_配管材料", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_配管材料)
            Me.columnデータ2_配管延長 = New Global.System.Data.DataColumn("データ2_配管延長", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_配管延長)
            Me.columnデータ2_接合数 = New Global.System.Data.DataColumn("データ2_接合数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_接合数)
            Me.columnデータ2_漏水数 = New Global.System.Data.DataColumn("データ2_漏水数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_漏水数)
            Me.columnデータ2_試験開始日時 = New Global.System.Data.DataColumn("データ2_試験開始日時", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_試験開始日時)
            Me.columnデータ2_判定 = New Global.System.Data.DataColumn("データ2_判定", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_判定)
            Me.columnデータ2_グラフ = New Global.System.Data.DataColumn("データ2_グラフ", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_グラフ)
            Me.columnデータ2_試験担当者 = New Global.System.Data.DataColumn("データ2_試験担当者", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_試験担当者)
            Me.columnデータ2_試験時間_判定基準 = New Global.System.Data.DataColumn("データ2_試験時間_判定基準", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_試験時間_判定基準)
            Me.columnデータ2_測定結果 = New Global.System.Data.DataColumn("データ2_測定結果", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_測定結果)
            Me.columnデータ2_試験器シリアル = New Global.System.Data.DataColumn("データ2_試験器シリアル", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_試験器シリアル)
            Me.columnデータ2_備考 = New Global.System.Data.DataColumn("データ2_備考", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_備考)
            Me.columnデータ2_写真 = New Global.System.Data.DataColumn("データ2_写真", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_写真)
            Me.columnデータ3_試験種別 = New Global.System.Data.DataColumn("データ3_試験種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_試験種別)
            Me.columnデータ3_帳票書式別データ2 = New Global.System.Data.DataColumn("データ3_帳票書式別データ2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_帳票書式別データ2)
            Me.columnデータ3_接合種別 = New Global.System.Data.DataColumn("データ3_接合種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_接合種別)
            Me.columnデータ3_配管材料 = New Global.System.Data.DataColumn("データ3_配管材料", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_配管材料)
            Me.columnデータ3_配管延長 = New Global.System.Data.DataColumn("データ3_配管延長", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_配管延長)
            Me.columnデータ3_接合数 = New Global.System.Data.DataColumn("データ3_接合数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_接合数)
            Me.columnデータ3_漏水数 = New Global.System.Data.DataColumn("データ3_漏水数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_漏水数)
            Me.columnデータ3_試験開始日時 = New Global.System.Data.DataColumn("データ3_試験開始日時", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_試験開始日時)
            Me.columnデータ3_判定 = New Global.System.Data.DataColumn("データ3_判定", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_判定)
            Me.columnデータ3_グラフ = New Global.System.Data.DataColumn("データ3_グラフ", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_グラフ)
            Me.columnデータ3_試験担当者 = New Global.System.Data.DataColumn("データ3_試験担当者", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_試験担当者)
            Me.columnデータ3_試験時間_判定基準 = New Global.System.Data.DataColumn("データ3_試験時間_判定基準", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_試験時間_判定基準)
            Me.columnデータ3_測定結果 = New Global.System.Data.DataColumn("データ3_測定結果", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_測定結果)
            Me.columnデータ3_試験器シリアル = New Global.System.Data.DataColumn("データ3_試験器シリアル", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_試験器シリアル)
            Me.columnデータ3_備考 = New Global.System.Data.DataColumn("データ3_備考", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_備考)
            Me.columnデータ3_写真 = New Global.System.Data.DataColumn("データ3_写真", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_写真)
            Me.columnデータ4_試験種別 = New Global.System.Data.DataColumn("データ4_試験種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_試験種別)
            Me.columnデータ4_帳票書式別データ2 = New Global.System.Data.DataColumn("データ4_帳票書式別データ2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_帳票書式別データ2)
            Me.columnデータ4_接合種別 = New Global.System.Data.DataColumn("データ4_接合種別", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_接合種別)
            Me.columnデータ4_配管材料 = New Global.System.Data.DataColumn("データ4_配管材料", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_配管材料)
            Me.columnデータ4_配管延長 = New Global.System.Data.DataColumn("データ4_配管延長", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_配管延長)
            Me.columnデータ4_接合数 = New Global.System.Data.DataColumn("データ4_接合数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_接合数)
            Me.columnデータ4_漏水数 = New Global.System.Data.DataColumn("データ4_漏水数", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_漏水数)
            Me.columnデータ4_試験開始日時 = New Global.System.Data.DataColumn("データ4_試験開始日時", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_試験開始日時)
            Me.columnデータ4_判定 = New Global.System.Data.DataColumn("データ4_判定", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_判定)
            Me.columnデータ4_グラフ = New Global.System.Data.DataColumn("データ4_グラフ", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_グラフ)
            Me.columnデータ4_試験担当者 = New Global.System.Data.DataColumn("データ4_試験担当者", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_試験担当者)
            Me.columnデータ4_試験時間_判定基準 = New Global.System.Data.DataColumn("データ4_試験時間_判定基準", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_試験時間_判定基準)
            Me.columnデータ4_測定結果 = New Global.System.Data.DataColumn("データ4_測定結果", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_測定結果)
            Me.columnデータ4_試験器シリアル = New Global.System.Data.DataColumn("データ4_試験器シリアル", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_試験器シリアル)
            Me.columnデータ4_備考 = New Global.System.Data.DataColumn("データ4_備考", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_備考)
            Me.columnデータ4_写真 = New Global.System.Data.DataColumn("データ4_写真", GetType(Byte()), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_写真)
            Me.columnデータ1_帳票書式別データ3 = New Global.System.Data.DataColumn("データ1_帳票書式別データ3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ1_帳票書式別データ3)
            Me.columnデータ2_帳票書式別データ3 = New Global.System.Data.DataColumn("データ2_帳票書式別データ3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ2_帳票書式別データ3)
            Me.columnデータ3_帳票書式別データ3 = New Global.System.Data.DataColumn("データ3_帳票書式別データ3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ3_帳票書式別データ3)
            Me.columnデータ4_帳票書式別データ3 = New Global.System.Data.DataColumn("データ4_帳票書式別データ3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnデータ4_帳票書式別データ3)
            Me.columnデータ2_試験種別.Caption = "データ1_試験種別"
            Me.columnデータ2_帳票書式別データ2.Caption = "データ1_帳票書式別データ2"
            Me.columnデータ2_接合種別.Caption = "データ1_接合種別"
            Me.columnデータ2_配管材料.Caption = "データ1_配管材料"
            Me.columnデータ2_配管延長.Caption = "データ1_配管延長"
            Me.columnデータ2_接合数.Caption = "データ1_接合数"
            Me.columnデータ2_漏水数.Caption = "データ1_漏水数"
            Me.columnデータ2_試験開始日時.Caption = "データ1_検査開始日時"
            Me.columnデータ2_判定.Caption = "データ1_判定"
            Me.columnデータ2_グラフ.Caption = "データ1_グラフ"
            Me.columnデータ2_試験担当者.Caption = "データ1_試験担当者"
            Me.columnデータ2_試験時間_判定基準.Caption = "データ1_検査時間_判定基準"
            Me.columnデータ2_測定結果.Caption = "データ1_測定結果"
            Me.columnデータ2_試験器シリアル.Caption = "データ1_試験器シリアル"
            Me.columnデータ2_備考.Caption = "データ1_備考"
            Me.columnデータ2_写真.Caption = "データ1_写真"
            Me.columnデータ3_試験種別.Caption = "データ1_試験種別"
            Me.columnデータ3_帳票書式別データ2.Caption = "データ1_帳票書式別データ2"
            Me.columnデータ3_接合種別.Caption = "データ1_接合種別"
            Me.columnデータ3_配管材料.Caption = "データ1_配管材料"
            Me.columnデータ3_配管延長.Caption = "データ1_配管延長"
            Me.columnデータ3_接合数.Caption = "データ1_接合数"
            Me.columnデータ3_漏水数.Caption = "データ1_漏水数"
            Me.columnデータ3_試験開始日時.Caption = "データ1_検査開始日時"
            Me.columnデータ3_判定.Caption = "データ1_判定"
            Me.columnデータ3_グラフ.Caption = "データ1_グラフ"
            Me.columnデータ3_試験担当者.Caption = "データ1_試験担当者"
            Me.columnデータ3_試験時間_判定基準.Caption = "データ1_検査時間_判定基準"
            Me.columnデータ3_測定結果.Caption = "データ1_測定結果"
            Me.columnデータ3_試験器シリアル.Caption = "データ1_試験器シリアル"
            Me.columnデータ3_備考.Caption = "データ1_備考"
            Me.columnデータ3_写真.Caption = "データ1_写真"
            Me.columnデータ4_試験種別.Caption = "データ1_試験種別"
            Me.columnデータ4_帳票書式別データ2.Caption = "データ1_帳票書式別データ2"
            Me.columnデータ4_接合種別.Caption = "データ1_接合種別"
            Me.columnデータ4_配管材料.Caption = "データ1_配管材料"
            Me.columnデータ4_配管延長.Caption = "データ1_配管延長"
            Me.columnデータ4_接合数.Caption = "データ1_接合数"
            Me.columnデータ4_漏水数.Caption = "データ1_漏水数"
            Me.columnデータ4_試験開始日時.Caption = "データ1_検査開始日時"
            Me.columnデータ4_判定.Caption = "データ1_判定"
            Me.columnデータ4_グラフ.Caption = "データ1_グラフ"
            Me.columnデータ4_試験担当者.Caption = "データ1_試験担当者"
            Me.columnデータ4_試験時間_判定基準.Caption = "データ1_検査時間_判定基準"
            Me.columnデータ4_測定結果.Caption = "データ1_測定結果"
            Me.columnデータ4_試験器シリアル.Caption = "データ1_試験器シリアル"
            Me.columnデータ4_備考.Caption = "データ1_備考"
            Me.columnデータ4_写真.Caption = "データ1_写真"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewReportTableRow() As ReportTableRow
            Return CType(Me.NewRow,ReportTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ReportTableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ReportTableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ReportTableRowChangedEvent) Is Nothing) Then
                RaiseEvent ReportTableRowChanged(Me, New ReportTableRowChangeEvent(CType(e.Row,ReportTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ReportTableRowChangingEvent) Is Nothing) Then
                RaiseEvent ReportTableRowChanging(Me, New ReportTableRowChangeEvent(CType(e.Row,ReportTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.ReportTableRowDeletedEvent) Is Nothing) Then
                RaiseEvent ReportTableRowDeleted(Me, New ReportTableRowChangeEvent(CType(e.Row,ReportTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.ReportTableRowDeletingEvent) Is Nothing) Then
                RaiseEvent ReportTableRowDeleting(Me, New ReportTableRowChangeEvent(CType(e.Row,ReportTableRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub RemoveReportTableRow(ByVal row As ReportTableRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DataSet1 = New DataSet1
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ReportTableDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ReportTableRow
        Inherits Global.System.Data.DataRow
        
        Private tableReportTable As ReportTableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableReportTable = CType(Me.Table,ReportTableDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 帳票書式() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.帳票書式Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '帳票書式' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.帳票書式Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 工事名称() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.工事名称Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '工事名称' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.工事名称Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 工事会社() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.工事会社Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '工事会社' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.工事会社Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property 工事会社責任者() As String
            Get
                Try 
                    Return CType(Me(Me.tableReportTable.工事会社責任者Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("テーブル 'ReportTable' にある列 '工事会社責任者' の値は DBNull です。", e)
                End Try
            End Get
            Set
                Me(Me.tableReportTable.工事会社責任者Column) = value
            End Set
        End Property
        
    End Class
    
End Class

''' <summary>
''' 試験データ・帳票データ・帳票設定ファイルのデシリアル化で、これらのファイルが持つ型だけを
''' 復元させるバインダー
''' </summary>
''' <remarks>DataSetは内部のテーブル定義を別のBinaryFormatterで復元するので、その内容も同じ型に限って確認してから復元する</remarks>
Friend Class DataFileBinder
    Inherits System.Runtime.Serialization.SerializationBinder

    ''' <summary>
    ''' Type names, besides DataSet, that these files may hold. A name is accepted only when it also
    ''' comes from mscorlib or System.Data, and BindToType checks both together.
    ''' </summary>
    Private Shared ReadOnly m_TypeNames As String() = {"System.Data.DataTable", "System.Data.SerializationFormat", "System.Data.SchemaSerializationMode", _
                                                       "System.Data.MappingType", "System.Data.DataSetDateTime", "System.Data.PropertyCollection", _
                                                       "System.Version", "System.UnitySerializationHolder", "System.Collections.ArrayList", _
                                                       "System.Collections.BitArray", "System.Collections.Hashtable"}

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
        ' Only the simple assembly name is compared, so a different version, culture or key token
        ' in the stream still matches.
        Dim assembly As String = New System.Reflection.AssemblyName(assemblyName).Name
        If (assembly = "System.Data") And (typeName = "System.Data.DataSet") Then
            ' The stream asks for DataSet but gets CheckedDataSet, whose constructor checks the
            ' tables before any DataSet code reads them.
            Return GetType(CheckedDataSet)
        End If
        ' Any other name, or a listed name from another assembly, reaches the exception below,
        ' which aborts the whole Deserialize call.
        If ((assembly = "mscorlib") Or (assembly = "System.Data")) And (Array.IndexOf(m_TypeNames, typeName) >= 0) Then
            '既定の型解決に任せる
            Return Nothing
        End If
        Throw New System.Runtime.Serialization.SerializationException(typeName & "はデータファイルの型ではありません。")
    End Function

    ''' <summary>
    ''' DataSetの内部テーブル定義を確認してから、DataSetを復元して返す
    ''' </summary>
    <Serializable()>
    Private Class CheckedDataSet
        Implements System.Runtime.Serialization.ISerializable, System.Runtime.Serialization.IObjectReference

        Private ReadOnly m_DataSet As DataSet

        Private Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' Tables are checked from 0 to count minus one. The object each check builds is thrown
            ' away, and the first type outside the list throws out of this constructor.
            For i As Integer = 0 To info.GetInt32("DataSet.Tables.Count") - 1
                Dim bf As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(Nothing, New System.Runtime.Serialization.StreamingContext(context.State, False))
                bf.Binder = New DataFileBinder
                bf.Deserialize(New System.IO.MemoryStream(CType(info.GetValue("DataSet.Tables_" & i, GetType(Byte())), Byte())))
            Next
            ' Only after every table has passed does the DataSet's own non-public serialization
            ' constructor rebuild it from the same info.
            m_DataSet = CType(Activator.CreateInstance(GetType(DataSet), System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic, _
                                                       Nothing, New Object() {info, context}, Nothing), DataSet)
        End Sub

        ''' <summary>
        ''' The formatter swaps this wrapper for the returned DataSet, so callers only ever see a
        ''' DataSet.
        ''' </summary>
        Public Function GetRealObject(ByVal context As System.Runtime.Serialization.StreamingContext) As Object Implements System.Runtime.Serialization.IObjectReference.GetRealObject
            Return m_DataSet
        End Function

        ''' <summary>
        ''' Serializing a CheckedDataSet always throws.
        ''' </summary>
        Public Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
            Throw New NotSupportedException()
        End Sub
    End Class
End Class

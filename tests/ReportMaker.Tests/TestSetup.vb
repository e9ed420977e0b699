Imports System.IO

''' <summary>
''' What the tests share: the program's start-up (ModuleSystemSetting and ModuleMasterDataManage
''' as FormMainMenu loads them) and a collector drive image in a scratch folder.
''' </summary>
Public Module TestSetup

    Public Const WaterPressure As String = "start=2026-12-01 10:00:00; kind=RA; serial=0123; minutes=10; index=0; elapsed=0 0 10 5; result=OK; user=U001; building=1; room=機械室; pipe=2; samples=150..148"
    Public Const FullWater As String = "start=2026-12-02 09:30:00; kind=MA; serial=0456; minutes=30; index=1; elapsed=1 2 30 0; result=NG; user=U002; building=A棟; room=3; pipe=給水; samples=200..190"

    ''' <summary>
    ''' Starts the program's modules on the scratch HOME, as FormMainMenu's Load does.
    ''' </summary>
    Public Sub StartProgram()
        ModuleSystemSetting.Init()
        ModuleMasterDataManage.Init()
    End Sub

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Writes a collector image of the given records and reads it the way 接続 does.
    ''' </summary>
    Public Function ReadCollector(ByRef drive As String, ByVal ParamArray records() As String) As DataTable
        StartProgram()
        drive = NewFolder()
        Collector.CollectorImage.WriteImage(drive, 1, 2, records)
        Dim table As DataTable = ModuleTestDataManager.GetEmptyDataTable()
        Dim serial As String = ""
        Assert.True(ModuleTestDataManager.Read(drive, serial, table))
        Assert.Equal("CA0102", serial)
        Return table
    End Function

    ''' <summary>
    ''' Calls a form's private handler, as its button or event would.
    ''' </summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Public Function GetPrivate(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(target)
    End Function

    Public Sub SetPrivate(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(target, value)
    End Sub

End Module

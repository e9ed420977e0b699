' Runs the main menu only if no other process already holds a mutex named after the product, so a
' second launch exits at once.
Imports System.Threading

Module Program

    ''' <summary>
    ''' アプリケーションのメイン エントリ ポイントです。
    ''' </summary>
    <STAThread()> _
    Public Sub Main()

        Dim mutex As New Mutex(False, Application.ProductName)

        If mutex.WaitOne(0, False) Then
            'コントロールを作成する前に、アプリケーションに対して何らかの効果を設定します。
            Application.EnableVisualStyles()
            Application.SetCompatibleTextRenderingDefault(False)
            'メイン フォームを起動します。
            Application.Run(New FormMainMenu())
        End If

        ' Keeps the mutex alive, and its ownership held, until the form loop ends.
        GC.KeepAlive(mutex)
        mutex.Close()

    End Sub


End Module

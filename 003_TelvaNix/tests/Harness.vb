Imports System.Globalization
Imports System.Threading

''' <summary>What the program's tests share: the Chinese culture the code's Chr/Asc needs.</summary>
Friend Module Harness

    Friend Sub UseChineseCulture()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-CN")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("zh-CN")
    End Sub

End Module

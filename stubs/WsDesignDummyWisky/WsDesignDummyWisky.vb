Imports Microsoft.Win32

' Stand-in for the outside design/print program: writes the argument line it got
' ("CustID#pattern1#pattern2#print#minister") to print.log in the data folder and to its output, then exits.
Friend Module WsDesignDummyWisky

    Sub Main()
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Dim sArgs As String = String.Join(" ", Environment.GetCommandLineArgs(), 1, Environment.GetCommandLineArgs().Length - 1)
        Console.WriteLine(sArgs)
        '書式印刷と同じデータフォルダ（DataSavePath、なければ DataPath）
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Wise Corporation\書式デザイン\Options")
        If key Is Nothing Then Return
        Dim sFolder As String = CStr(key.GetValue("DataSavePath"))
        If Len(sFolder) <= 0 Then sFolder = CStr(key.GetValue("DataPath"))
        If Len(sFolder) <= 0 Then Return
        IO.File.AppendAllText(IO.Path.Combine(sFolder, "print.log"), sArgs & Environment.NewLine)
    End Sub

End Module

Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

' The program keeps its data folder, connection and data-file id in module globals: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A temp data folder holding a prefcustom.dat made from the shipped schema, the registry value the
''' program reads for its data folder (DataFolderPath) pointed at it, DataFileIDStr set, and AppPath at the
''' tests' output folder, where the print stand-in is built. Dispose
''' closes the database, puts the registry value back and removes the folder.
''' </summary>
Public Class TestEnv
    Implements IDisposable

    Private Const OptionsKey As String = "SOFTWARE\Wise Corporation\書式デザイン\Options"
    Public ReadOnly DataFolder As String
    Private ReadOnly mOldPath As Object

    Public Sub New(Optional ByVal sDataFileID As String = "TEST-0001")
        DataFolder = Path.Combine(Path.GetTempPath(), "cymefen-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(DataFolder)
        MainSystem.MainSystem.CreateDatabase(Path.Combine(DataFolder, conDBPrefCustom), "prefcustom.sql", Nothing)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(OptionsKey)
            mOldPath = key.GetValue("DataSavePath")
            key.SetValue("DataSavePath", DataFolder)
        End Using
        ForgetDataFolder()
        DataFileIDStr = sDataFileID
        'AppPath (where the print stand-in lies) is the test runner's folder under the runner: point it at the tests' output
        GetType(mdlPathFunction).GetField("mstrAppPath", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c))
    End Sub

    ' DataFolderPath keeps the first folder it read from the registry.
    Private Shared Sub ForgetDataFolder()
        GetType(mdlDBMain).GetField("mDataFolderPath", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseDBPrefCustom()
        UnLockPrefCustomMDB()
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(OptionsKey)
            If mOldPath Is Nothing Then key.DeleteValue("DataSavePath", False) Else key.SetValue("DataSavePath", mOldPath)
        End Using
        ForgetDataFolder()
        Directory.Delete(DataFolder, True)
    End Sub
End Class

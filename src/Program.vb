' Prepares the process-wide UI and date settings and exits early when DeterrentApp reports True.
' It then loads the linked data file whose path is read from the registry, makes sure the
' SyokuMaster file exists, and shows frmSelect modally until the user closes it.
Imports System.Globalization

Module Program

    '-----------------------------------------------------------------------
    '   プログラム開始
    '
    '   戻り値  なし
    '           CmdArgs：コマンドラインから渡された引数
    '-----------------------------------------------------------------------
    Sub Main(ByVal CmdArgs() As String)

        ' Errors are ignored from here on, so a failing step leaves defaults in place rather than
        ' stopping startup.
        On Error Resume Next

        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Application.DoEvents()


        ' When DeterrentApp returns True, ActivePrevInstance runs and Main returns before the
        ' culture or any file is touched.
        If DeterrentApp() Then
            ActivePrevInstance()
            Exit Sub
        End If

        ' 西暦を採用
        Dim culture As CultureInfo = CType(Application.CurrentCulture.Clone(), CultureInfo)
        ' The clone is writable; the current culture object can be read-only, and setting Calendar
        ' on it would raise an error that On Error Resume Next hides.
        culture.DateTimeFormat.Calendar = New GregorianCalendar()
        Application.CurrentCulture = culture

        ' 連動ファイルの読込

        Dim SubKey As String
        SubKey = "SOFTWARE\Sample Soft\建設業許可申請書類作成システム\RendoPrefCustom"
        Dim RendoFilePath As String
        RendoFilePath = GetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, SubKey, "RendoFilePath")

        ' A False result ends the program after the message, so frmSelect is never shown without
        ' linked data.
        If LoadVB6WorkFile(RendoFilePath) = False Then
            'データ連動失敗
            MsgBox("データ連動に失敗しました。" & _
                   "都道府県特殊書式作成システムを起動できません。　", _
                   MsgBoxStyle.Exclamation, "データ連動失敗")
            Exit Sub
        End If


        ' When the SyokuMaster file cannot be loaded, it is rebuilt and saved straight away so the
        ' next start can load it.
        If Load_SyokuMaster_File() = False Then
            '職種マスタを作成する
            MakeSyokuMaster()
            Save_SyokuMaster_File()
        End If

        ' フォーム作成
        Dim frm As New frmSelect

        ' Either way CustID and PrefID start at 0; only the first argument, when given, is stored
        ' in DataFileIDStr.
        If CmdArgs.Length > 0 Then
            frm.CustID = 0
            DataFileIDStr = CmdArgs(0)
            frm.PrefID = 0
        Else
            frm.CustID = 0
            frm.PrefID = 0
        End If
        ' フォーム表示
        frm.ShowDialog()
        ' ShowDialog only hides the form on close, so Dispose is still needed to free it.
        frm.Close()
        frm.Dispose()

        On Error GoTo 0
    End Sub

End Module

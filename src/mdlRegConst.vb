''' <summary>
''' Holds the registry names shared by the application, reads and caches the data file IDs from the
''' per-user registry, and builds the WHERE clause that filters by them. GetDataFileID reads the
''' Kessan ID and falls back to the Kyoka ID. Each getter reads the registry only while its cached
''' value is 0. MakeWHERESection picks its column from UseID, and SaveRegFlag sets one string flag
''' under the application's key.
''' </summary>
Module mdlRegConst
    '----------------------------------------------------------------------------------
    '   Registoryで使用するルートカテゴリー名
    '----------------------------------------------------------------------------------
    Public Const REGCATEGORY_APP_SERIES = "行政書士 電子申請支援システム 建設業統合版"
    Public Const REGCATEGORY_APP_CUSTOMER = "顧客管理システム"
    Public Const REGCATEGORY_DESIGN = "書式デザイン"
    Public Const REGCATEGORY_WISDOM = "Wisdom"

    Public Const REGCATEGORY_APPLICATION = "建設業許可申請書類作成システム"

    '----------------------------------------------------------------------------------
    '   建設申請書類バージョン
    '----------------------------------------------------------------------------------
    Public Const APPLICATION_VERSION = "20.1.3"

    ''' <summary>
    ''' Ends with a backslash so a category name can be appended directly; callers then add \ and a
    ''' section, as in DEFAULT_REG_KEYNAME &amp; REGCATEGORY_DESIGN &amp; "\" &amp;
    ''' REGSECTION_OPTIONS.
    ''' </summary>
    Public Const DEFAULT_REG_KEYNAME = "SOFTWARE\BrateTro\"

    Public Const REGSECTION_OPTIONS = "Options"
    Public Const REGSECTION_RENDOPREFCUSTOM = "RendoPrefCustom"
    Public Const REGSECTION_CUSTOMER = "Customer"
    Public Const REGSECTION_DOCUMAKER = "DocuMaker"

    Public Const REG_KEY_SOFTWARE_CORPORATION = "SOFTWARE\VelvaZo\"

    Public Const REGKEY_SYSTEMVERSION = "SystemVersion"
    Public Const REGKEY_DATAPATH = "DataPath"
    Public Const REGKEY_DATASAVEPATH = "DataSavePath"
    Public Const REGKEY_DATAFILEIDKESSAN = "DataFileIDKessan"
    Public Const REGKEY_DATAFILEIDKYOKA = "DataFileIDKyoka"
    Public Const REGKEY_SAVEPREFCUSTDATA = "SavePrefCustData"
    Public Const REGKEY_SAKUSEISHAINDEX = "SakuseishaIndex"
    Public Const REGKEY_PRTSHINSEIDATE = "PrtShinseidate"
    Public Const REGKEY_JITSUMUMEIBO_PRINTELLIPSIS = "JitsumuMeiboPrintEllipsis"
    Public Const REGKEY_RENDOFILEPATH = "RendoFilePath"
    Public Const REGKEY_KIHON_CORPNAME0 = "Kihon_CorpName0"

    Public Const REGKEY_KIHON_POST0 = "Kihon_Post0"
    Public Const REGKEY_KIHON_APFNAME0 = "Kihon_ApfName0"
    Public Const REGKEY_KIHON_ZIPCODE0 = "Kihon_ZipCode0"
    Public Const REGKEY_KIHON_ZIPCODE1 = "Kihon_ZipCode1"
    Public Const REGKEY_KIHON_ADDR0 = "Kihon_Addr0"
    Public Const REGKEY_KIHON_ADDR1 = "Kihon_Addr1"
    Public Const REGKEY_KIHON_ADDR2 = "Kihon_Addr2"
    Public Const REGKEY_KIHON_MINCODE = "Kihon_MinCode"

    Public Const REGKEY_KIHON_PMTCHECK0 = "Kihon_PmtCheck0"
    Public Const REGKEY_KIHON_PMTCHECK1 = "Kihon_PmtCheck1"
    Public Const REGKEY_KIHON_PMTYEAR = "Kihon_PmtYear"
    Public Const REGKEY_KIHON_PMTNO = "Kihon_PmtNo"


    '----------------------------------------------------------------------------------
    '   データファイルID
    '----------------------------------------------------------------------------------
    'レジストリ
    Private mDataFileID_KS As Double
    ''' <summary>
    ''' Both cached IDs start at 0, which their getters treat as not yet read.
    ''' </summary>
    Private mDataFileID_KY As Double

    'メモリ
    Private mDataFileID_Str As String
    Private mUseID As Long

    Public Property UseID() As Long
        Get
            UseID = 2
        End Get
        Set(value As Long)
            mUseID = value
        End Set
    End Property

    Public Function GetDataFileID() As Double

        On Error Resume Next

        Dim val As Double
        val = GetDataFileIDKessan()
        ' Only a negative Kessan ID switches to the Kyoka ID. Kessan -1 with Kyoka 7 returns 7,
        ' while a Kessan ID of 0 is returned as 0.
        If val < 0 Then
            val = GetDataFileIDKyoka() '20150717
            '20150717
            UseID = 2
        Else
            UseID = 1
        End If

        GetDataFileID = val
        On Error GoTo 0

    End Function

    Public Property DataFileIDStr() As String
        Get
            DataFileIDStr = mDataFileID_Str
        End Get
        Set(ByVal Value As String)
            ' Stored trimmed, so " A1 " reads back as A1.
            mDataFileID_Str = Trim(Value)
        End Set
    End Property

    'データファイルID取得関数 (決算データ)
    Public Function GetDataFileIDKessan() As Double

        On Error Resume Next

        ' A value of 0 means not yet read, so a stored 0 is read from the registry again on every
        ' call. Under Resume Next, a read or conversion that throws leaves the cache at 0.
        If mDataFileID_KS = 0 Then
            'レジストリ取得
            Dim path As String = REG_KEY_SOFTWARE_CORPORATION & REGCATEGORY_APP_CUSTOMER & "\" & REGSECTION_OPTIONS
            mDataFileID_KS = GetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, path, REGKEY_DATAFILEIDKESSAN)
        End If

        GetDataFileIDKessan = mDataFileID_KS
        On Error GoTo 0

    End Function

    'データファイルID取得関数 (許可リース)
    Public Function GetDataFileIDKyoka() As Double
        On Error Resume Next

        ' Same caching rule as the Kessan ID: a cached 0 triggers a fresh registry read.
        If mDataFileID_KY = 0 Then
            'レジストリ取得
            Dim path As String = REG_KEY_SOFTWARE_CORPORATION & REGCATEGORY_APP_CUSTOMER & "\" & REGSECTION_OPTIONS
            mDataFileID_KY = GetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, path, REGKEY_DATAFILEIDKYOKA)
        End If

        GetDataFileIDKyoka = mDataFileID_KY
        On Error GoTo 0
    End Function

    '決算書SQL
    Public Function MakeWHERESection(ByVal ID As Double, ByVal CustID As Long) As String

        On Error Resume Next

        If UseID = 1 Then
            MakeWHERESection = " WHERE CustomerID = " & CustID & " AND DataFileID = " & ID
        ElseIf UseID = 2 Then
            MakeWHERESection = " WHERE CustomerID = " & CustID & " AND DataFileID_KY = " & ID
        Else
            MakeWHERESection = ""
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Single quotes are doubled inside the SQL literal, so O'K becomes 'O''K'. The column follows
    ''' the same UseID rule as the numeric overload.
    ''' </summary>
    Public Function MakeWHERESection(ByVal sID As String) As String

        On Error Resume Next

        If UseID = 1 Then
            MakeWHERESection = " WHERE DataFileIDStr = '" & Replace(sID, "'", "''") & "'"
        ElseIf UseID = 2 Then
            MakeWHERESection = " WHERE DataFileIDStr_KY = '" & Replace(sID, "'", "''") & "'"
        Else
            MakeWHERESection = ""
        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Writes "1" as a string value named SavePrefCustData under HKEY_CURRENT_USER. Errors are
    ''' ignored, so the caller gets no sign of failure.
    ''' </summary>
    Public Sub SaveRegFlag()
        On Error Resume Next
        Dim path As String
        ' 本体が連動ファイル（RendoFilePath）を置くのと同じキー（Program.Main が読むキー）に返す
        path = "SOFTWARE\Sample Soft\" & REGCATEGORY_APPLICATION & "\" & REGSECTION_RENDOPREFCUSTOM
        SetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER, path, REGKEY_SAVEPREFCUSTDATA, "1", Microsoft.Win32.RegistryValueKind.String)
        On Error GoTo 0
    End Sub

End Module

' Reads an input file of bracketed sections and name=value lines through Entries, first to gather
' the data folder, the data file ID, registry values and postal-code rows, then again in
' WriteWorkFile to fill boxed records by reflection. It writes those registry values under HKCU,
' and builds the two databases from the bundled .sql schemas only when their files are missing;
' postal-code rows go only into the postal-code database. Then it writes the work file, whose
' fixed order of FilePut calls is the order the launched program reads: a header record, six
' single records, each counted list, and the rest. The technician roster is padded with empty rows
' to whole 30-row pages, at least one page. Last, it stores the work-file path and data folder in
' the registry, starts the executable beside it with the data file ID as its argument, and waits
' for that process to exit.
Imports System.Diagnostics
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports Microsoft.Win32
Imports cymefen

''' <summary>
''' 本体システムの代わり。入力ファイル（sample.txt の形）から、
''' (1) プログラムとその書類が読むレジストリ値を設定し、
''' (2) データフォルダに prefcustom.dat、プログラムの横に ZipCode.dat を、無ければ同梱のスキーマ（prefcustom.sql, zipcode.sql）から作り、
''' (3) 作業ファイルをプログラム自身のレコード型で FilePut し（LoadVB6WorkFile の読む順）、
''' (4) cymefen.exe をデータファイルIDで起動して終了を待つ。
''' </summary>
Public Module MainSystem

    Sub Main(ByVal args() As String)
        Dim lines() As String = File.ReadAllLines(args(0))
        Dim sAppDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim sDataFolder As String = Path.Combine(sAppDir, "data")
        Dim sID As String = ""
        Dim zips As New List(Of String())
        For Each e As String() In Entries(lines)
            If e(1) Is Nothing Then Continue For
            Select Case e(0)
                Case "設定"
                    If e(1) = "DataFolder" Then sDataFolder = Path.GetFullPath(e(2))
                    If e(1) = "DataFileID" Then sID = e(2)
                Case "Registry"
                    '「キー\値の名前=値」
                    Dim p As Integer = e(1).LastIndexOf("\"c)
                    SetReg(e(1).Substring(0, p), e(1).Substring(p + 1), e(2))
                Case "ZipCode"
                    '「郵便番号=都道府県,市区町村,町域」
                    zips.Add((e(1) & "," & e(2)).Split(","c))
            End Select
        Next

        'データベース（無ければ同梱のスキーマから作る）
        Directory.CreateDirectory(sDataFolder)
        Dim sDB As String = Path.Combine(sDataFolder, conDBPrefCustom)
        If Not File.Exists(sDB) Then CreateDatabase(sDB, "prefcustom.sql", Nothing)
        Dim sZipDB As String = Path.Combine(sAppDir, conDBZipcode)
        If Not File.Exists(sZipDB) Then CreateDatabase(sZipDB, "zipcode.sql", zips)

        '作業ファイルとレジストリ
        Dim sWorkFile As String = Path.Combine(sDataFolder, "rendo.wrk")
        WriteWorkFile(sWorkFile, lines)
        SetReg("SOFTWARE\Sample Soft\建設業許可申請書類作成システム\RendoPrefCustom", "RendoFilePath", sWorkFile)
        SetReg("SOFTWARE\Wise Corporation\書式デザイン\Options", "DataSavePath", sDataFolder)
        Console.WriteLine("work file: " & sWorkFile & ", data folder: " & sDataFolder)

        '起動
        Dim proc As Process = Process.Start(Path.Combine(sAppDir, "cymefen.exe"), sID)
        proc.WaitForExit()
    End Sub

    ''' <summary>
    ''' 作業ファイルを書く。入力の各節はプログラムの変数名：[KihonWisRec2004] [KessanDate] [KihonWisRec2004AddTouki]
    ''' [PermitDate] [KihonWisRec2004Add] [KihonOtherRec] [Bun] [ss] [Kyo_Rec] [Gengo_Ks] は一つずつ、
    ''' [MstEigyoRec] [ShokuinRec] [GMeiboRow]（技術者名簿の行、30 行で 1 ページ）は節ごとに 1 件、[PrefCustomFlags] は「番号=値」。
    ''' 項目は「Kaisha(0)=…」「YubinNo.Tno=…」の形。
    ''' </summary>
    Public Sub WriteWorkFile(ByVal sFile As String, ByVal lines As IEnumerable(Of String))
        Dim recs As New Dictionary(Of String, ValueType) From {
            {"KihonWisRec2004", New KIHON_WIS_RECORD_2004}, {"KessanDate", New KESSAN_DATE_RECORD},
            {"KihonWisRec2004AddTouki", New KIHON_ADD_TOUKI_RECORD}, {"PermitDate", New PERMIT_DATE_RECORD},
            {"KihonWisRec2004Add", New KIHON_WIS_ADD_RECORD_2004}, {"KihonOtherRec", New KIHON_OTHER_RECORD},
            {"Bun", New BUNSEKI_RECORD_G2}, {"ss", New SINSASINSEI_RECORD_G4},
            {"Kyo_Rec", New KYOKASINSEI_RECORD_G3}, {"Gengo_Ks", New GENGO_RECORD_KS}}
        For Each k As String In New List(Of String)(recs.Keys)
            recs(k) = InitRec(recs(k))
        Next
        Dim listTypes As New Dictionary(Of String, Type) From {
            {"MstEigyoRec", GetType(MST_EIGYO_RECORD)}, {"ShokuinRec", GetType(SHOKUIN_DATA_REC_G6)},
            {"GMeiboRow", GetType(GIJYUTUMEIBO_ROW_RECORD_G7)}}
        Dim lists As New Dictionary(Of String, List(Of ValueType))
        For Each k As String In listTypes.Keys
            lists(k) = New List(Of ValueType)
        Next
        Dim flags(20) As Integer

        Dim cur As ValueType = Nothing
        For Each e As String() In Entries(lines)
            If e(1) Is Nothing Then
                cur = Nothing
                If recs.ContainsKey(e(0)) Then cur = recs(e(0))
                If listTypes.ContainsKey(e(0)) Then
                    cur = InitRec(Activator.CreateInstance(listTypes(e(0))))
                    lists(e(0)).Add(cur)
                End If
            ElseIf e(0) = "PrefCustomFlags" Then
                flags(CInt(e(1))) = CInt(e(2))
            ElseIf cur IsNot Nothing Then
                SetValue(cur, e(1), e(2))
            End If
        Next

        ' Mono は長さ 0 の 2 次元配列を読み書きできないので、名簿は最低 1 ページ書く
        Dim rows As List(Of ValueType) = lists("GMeiboRow")
        Dim pages As Integer = Math.Max(1, (rows.Count + 29) \ 30)
        Dim meibo(29, pages - 1) As GIJYUTUMEIBO_ROW_RECORD_G7
        For r As Integer = 0 To 30 * pages - 1
            meibo(r Mod 30, r \ 30) = If(r < rows.Count, rows(r), InitRec(New GIJYUTUMEIBO_ROW_RECORD_G7))
        Next
        Dim fi As FileinfRecord
        fi.AppName = "MainSystem"
        fi.fmajor = 1

        If File.Exists(sFile) Then File.Delete(sFile)
        Dim f As Integer = FreeFile()
        FileOpen(f, sFile, OpenMode.Binary, OpenAccess.Write)
        FilePut(f, fi)
        For Each k As String In {"KihonWisRec2004", "KessanDate", "KihonWisRec2004AddTouki", "PermitDate", "KihonWisRec2004Add", "KihonOtherRec"}
            FilePut(f, recs(k))
        Next
        For Each k As String In {"MstEigyoRec", "ShokuinRec"}
            FilePut(f, lists(k).Count)
            For Each rec As ValueType In lists(k)
                FilePut(f, rec)
            Next
        Next
        FilePut(f, recs("Bun"))
        FilePut(f, recs("ss"))
        FilePut(f, CShort(pages))
        FilePut(f, meibo, , False)
        FilePut(f, recs("Kyo_Rec"))
        FilePut(f, recs("Gengo_Ks"))
        FilePut(f, flags, , False)
        FileClose(f)
    End Sub

    'HKCU のレジストリ値を書き、すぐファイルに出す（Mono は後でまとめて書くので、起動したプログラムが読めるように）
    Public Sub SetReg(ByVal sKey As String, ByVal sName As String, ByVal value As Object)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(sKey)
            key.SetValue(sName, value)
            key.Flush()
        End Using
    End Sub

    '同梱のスキーマ（MainSystem.exe の横の .sql）から空のデータベースを作り、郵便番号の行があれば tZipCode に入れる
    Public Sub CreateDatabase(ByVal sFile As String, ByVal sSchema As String, ByVal zips As List(Of String()))
        Dim cn As New ADODB.Connection
        cn.ConnectionString = DB_CONN_PROVIDER & DB_CONN_SRC & sFile
        cn.Open()
        cn.Execute(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sSchema)))
        If zips IsNot Nothing Then
            Dim rs As New ADODB.Recordset
            rs.Open("SELECT * FROM tZipCode", cn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            For Each z As String() In zips
                rs.AddNew()
                For i As Integer = 0 To 3
                    rs.Update({"ZipCode", "Prefecture", "City", "Street"}(i), z(i))
                Next
            Next
            rs.Close()
        End If
        cn.Close()
    End Sub

    '入力の各行：節の見出しは {節, Nothing, Nothing}、項目は {節, 名前, 値}（空行と ; の行は飛ばす）
    Private Iterator Function Entries(ByVal lines As IEnumerable(Of String)) As IEnumerable(Of String())
        Dim sSection As String = ""
        For Each sLine As String In lines
            sLine = sLine.Trim()
            If sLine = "" OrElse sLine.StartsWith(";") Then Continue For
            If sLine.StartsWith("[") Then
                sSection = sLine.Trim("["c, "]"c)
                Yield {sSection, Nothing, Nothing}
            Else
                Dim i As Integer = sLine.IndexOf("="c)
                Yield {sSection, sLine.Substring(0, i).Trim(), sLine.Substring(i + 1).Trim()}
            End If
        Next
    End Function

    '構造体（箱入り）の Initialize を呼び、中の構造体とその 1 次元配列の要素にも同じことをする
    ' （箱は ValueType で持つ。Object で持つと VB が代入や引数渡しのたびに箱を複製し、変更が失われる）
    Private Function InitRec(ByVal rec As ValueType) As ValueType
        Dim t As Type = rec.GetType()
        t.GetMethod("Initialize")?.Invoke(rec, Nothing)
        For Each fld As FieldInfo In t.GetFields()
            Dim v As Object = fld.GetValue(rec)
            If TypeOf v Is Array AndAlso v.Rank = 1 AndAlso v.GetType().GetElementType().Assembly Is t.Assembly Then
                For i As Integer = 0 To v.Length - 1
                    v.SetValue(InitRec(v.GetValue(i)), i)
                Next
            ElseIf TypeOf v Is ValueType AndAlso v.GetType().Assembly Is t.Assembly Then
                fld.SetValue(rec, InitRec(v))
            End If
        Next
        Return rec
    End Function

    '「Kaisha(0)」「YubinNo.Tno」「Hi(1).Y」「Ban(0,1)」の形の項目に値を入れる（rec は箱入りの構造体）
    Private Sub SetValue(ByVal rec As ValueType, ByVal sPath As String, ByVal sValue As String)
        Dim m As Match = Regex.Match(sPath, "^(\w+)(?:\(([\d,]+)\))?(?:\.(.+))?$")
        Dim fld As FieldInfo = rec.GetType().GetField(m.Groups(1).Value)
        If fld Is Nothing Then Throw New ArgumentException(rec.GetType().Name & " に " & sPath & " がありません")
        Dim t As Type = fld.FieldType
        Dim v As Object = fld.GetValue(rec)
        Dim arr As Array = Nothing
        Dim idx() As Integer = Nothing
        If m.Groups(2).Success Then
            arr = v
            idx = Array.ConvertAll(m.Groups(2).Value.Split(","c), Function(s) CInt(s))
            t = t.GetElementType()
            v = arr.GetValue(idx)
        End If
        If m.Groups(3).Success Then
            Dim inner As ValueType = v
            SetValue(inner, m.Groups(3).Value, sValue)
            v = inner
        Else
            v = CTypeDynamic(sValue, t)
        End If
        If arr Is Nothing Then fld.SetValue(rec, v) Else arr.SetValue(v, idx)
    End Sub

End Module

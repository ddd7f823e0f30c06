Imports System.IO
Imports System.Linq

''' <summary>
''' Every test reads or sets program-wide globals, such as the loaded records and the data paths, so
''' each test sets up what it asserts on just before it asserts.
''' </summary>
Public Class StartTests

    '本体システムの代わりが見本の入力から書いた作業ファイルを読む
    Friend Shared Function LoadSampleWorkFile() As Boolean
        Dim sFile As String = Path.GetTempFileName()
        ' The sample's lines are read from the tests' output folder, and MainSystem writes them
        ' into the work-file format that LoadVB6WorkFile reads back.
        MainSystem.MainSystem.WriteWorkFile(sFile, File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample.txt")))
        ' The temp file is deleted after loading, so afterwards only the globals filled by the
        ' load hold the sample's data.
        LoadSampleWorkFile = LoadVB6WorkFile(sFile)
        File.Delete(sFile)
    End Function

    <Fact>
    Public Sub WorkFileOfMainSystemLoads()
        Assert.True(LoadSampleWorkFile())
        Assert.Equal("株式会社見本建設", KihonWisRec2004.Kaisha(0))
        Assert.Equal("東京営業所", MstEigyoRec(1).Name)
        ' Six staff rows are counted, but only the first two names are checked.
        Assert.Equal(6, ShokuinNum)
        Assert.Equal({"見本", "例示"}, {ShokuinRec(0).Namae(0), ShokuinRec(1).Namae(0)})
        '名簿より後の記録も同じ位置から読める
        Assert.Equal("例示", GMeiboRec_RowData(0).Row(1, 0).Namae(0))
        Assert.Equal(1, Kyo_Rec.Kubun(2))
    End Sub

    'メニュー：申請先 27 の一覧に「変更届の表紙」があり、開くとその書類の画面が出て、閉じるとメニューに戻る
    <Fact>
    Public Sub MenuOpensAPaperOfTheChosenPrefCode()
        Assert.True(LoadSampleWorkFile())
        ' The Using resources are disposed in reverse order, so the form is disposed before
        ' TestEnv closes the database and removes the folder.
        Using env As New TestEnv, frm As New frmSelect With {.PrefID = 27}
            frm.Show()
            Assert.Contains("変更届の表紙", frm.lstPaper.Items.Cast(Of String)())
            frm.lstPaper.SelectedItem = "変更届の表紙"
            Dim opened As New List(Of String)
            ' Timer ticks arrive only while a message loop runs, so the test relies on btnOpen
            ' keeping control until the opened form is closed by a tick.
            Dim tmr As New Timer With {.Interval = 300}
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         If f IsNot frm Then
                                             opened.Add(f.GetType().Name)
                                             f.Close()
                                             ' Only one form is closed per tick, because closing a
                                             ' form changes Application.OpenForms while it is
                                             ' being enumerated.
                                             Exit For
                                         End If
                                     Next
                                 End Sub
            tmr.Start()
            frm.btnOpen.PerformClick()
            tmr.Stop()
            ' A second opened form would add a second name, so this also checks that exactly one
            ' paper form opened for code 27.
            Assert.Equal({"frmHenkoTodokeOsaka"}, opened)
            ' The menu is still visible, which shows that control returned to it after the paper
            ' closed.
            Assert.True(frm.Visible)
        End Using
    End Sub

    '申請者情報入力（書類の「申請者」ボタンから）：入力して OK で t99_PRINT_CUSTOMERDATA に保存し、開き直すと同じ値が出る
    <Fact>
    Public Sub ApplicantScreenSavesAndLoadsItsRow()
        Using env As New TestEnv
            '作業ファイルの会社情報は空（会社情報参照の問い合わせを出さない）
            KihonWisRec2004 = New KIHON_WIS_RECORD_2004
            KihonWisRec2004.Initialize()
            Dim sShown As String = Nothing
            Dim others As New List(Of String)
            Dim tmr As New Timer With {.Interval = 300}
            ' On the first tick the name is typed and saved; on a later tick it is read back and
            ' cancelled. Any other form is recorded and closed, which fails the test through
            ' others.
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         If TypeOf f IsNot frmInputShinseisha Then
                                             others.Add(f.Text)
                                             f.Close()
                                         ElseIf sShown Is Nothing Then
                                             CType(f, frmInputShinseisha).txtCorpName.Text = "株式会社例示工務店"
                                             CType(f, frmInputShinseisha).btnOK.PerformClick()
                                             ' An empty string rather than Nothing marks the first
                                             ' round as done.
                                             sShown = ""
                                         Else
                                             sShown = CType(f, frmInputShinseisha).txtCorpName.Text
                                             CType(f, frmInputShinseisha).btnCancel.PerformClick()
                                         End If
                                         Exit For
                                     Next
                                 End Sub
            tmr.Start()
            ' Both calls use the same row, form and code 27, so the second call shows the row that
            ' the first call saved.
            InputShinseishaData(0, "frmHenkoTodokeOsaka", 27)
            InputShinseishaData(0, "frmHenkoTodokeOsaka", 27)
            tmr.Stop()
            Assert.Equal("株式会社例示工務店", sShown)
            Assert.Empty(others)
        End Using
    End Sub

    '郵便番号から住所（プログラムの横の ZipCode.dat）：ある番号は都道府県・市区町村・町域、無い番号は False で空のまま
    <Theory>
    <InlineData("541-0053", True, "大阪府大阪市中央区本町")>
    <InlineData("５４１００５４", False, "")>
    Public Sub ZipCodeToAddress(ByVal zip As String, ByVal found As Boolean, ByVal address As String)
        Using env As New TestEnv
            Dim sZipDB As String = GetAppPath() & conDBZipcode
            ' The database is rebuilt each run with the single row 5410053. For example,
            ' "541-0053" matches it, while 5410054 is absent and returns False.
            File.Delete(sZipDB)
            MainSystem.MainSystem.CreateDatabase(sZipDB, "zipcode.sql", New List(Of String()) From {New String() {"5410053", "大阪府", "大阪市中央区", "本町"}})
            gstrDataPath = DataFolderPath
            Dim sPref As String = "", sCity As String = "", sStreet As String = ""
            Assert.Equal(found, ConvertZipCodeToAddress(zip, sPref, sCity, sStreet))
            Assert.Equal(address, sPref & sCity & sStreet)
            ' Closing the database releases the file, so the next case can delete it.
            CloseDBZipcode()
        End Using
    End Sub

    '申請先の名（知事は都道府県順、100..109 は大臣、それ以外は空）
    <Theory>
    <InlineData(13, "東京都知事")>
    <InlineData(27, "大阪府知事")>
    <InlineData(47, "沖縄県知事")>
    <InlineData(105, "国土交通大臣")>
    <InlineData(0, "")>
    <InlineData(48, "")>
    Public Sub ShinseiSakiByCode(ByVal code As Long, ByVal expected As String)
        ' 105 falls inside 100..109, while 0 and 48 are outside both ranges and give an empty
        ' name.
        Assert.Equal(expected, GetShinseiSaki(code))
    End Sub

    '書類番号から書類名（写真帳票の題名に使われる番号と、無い番号）
    <Theory>
    <InlineData(10601, "建設機械の写真")>
    <InlineData(3303, "保有建設機械（大型ダンプ車）の写真")>
    <InlineData(9999, "")>
    Public Sub PaperNameByNumber(ByVal PaperNo As Integer, ByVal expected As String)
        ' 9999 is not a paper number, so the name is empty.
        Assert.Equal(expected, GetPaperName(PaperNo))
    End Sub

End Class

-- Schema of prefcustom.dat (the papers' database, in the data folder), run by the main-system stand-in and the
-- tests on a new SQLite file as one script: `cn.Execute(File.ReadAllText("prefcustom.sql"))` on an ADODB.Connection
-- (see tests/TestEnv.vb). Conventions:
-- * One CREATE TABLE a table, each statement ending with a semicolon, grouped by the forms that use it. No
--   semicolon inside a comment, so a loader that splits the text at semicolons works too.
-- * Types: INTEGER (ids, 0/1/2 flags, counts), REAL (DataFileID and other Double values), TEXT (text that may be
--   empty, memo text, codes with leading zeros), DATETIME (dates: read back as Date, Field.Type adDate, the ADODB
--   stand-in stores them as yyyy-MM-dd HH:mm:ss and refuses text that is no date, as Jet did).
-- * Common key columns as each table uses them: ID INTEGER, disabled INTEGER, CustomerID INTEGER,
--   DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER,
--   page INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME. A new row the code gives no ID gets
--   MAX(ID) + 1 from the stand-in, as a Jet AutoNumber.

-- == core: applicant screen (frmInputShinseisha) ==
-- 申請者: one row a data file (frmInputShinseisha saves with AddNew / Update(field, value)), also read by
-- frmHenkoTodokeNara. Flags ChkKihonRendo, ChkChRendo, PmtCheck0/1 are 1/2, HoKoType 0/1/2, DaijinChiji -1..2.
CREATE TABLE t99_PRINT_CUSTOMERDATA (
    ID INTEGER,
    disabled INTEGER,
    CustomerID INTEGER,
    DataFileID REAL,
    DataFileIDStr TEXT,
    DataFileID_KY REAL,
    DataFileIDStr_KY TEXT,
    ChkKihonRendo INTEGER,
    ChkChRendo INTEGER,
    addr1 TEXT,
    addrKana1 TEXT,
    CorpName0 TEXT,
    CorpNameKana0 TEXT,
    Post0 TEXT,
    ApfName0 TEXT,
    ApfNameKana0 TEXT,
    ZipCode1 TEXT,
    ZipCode2 TEXT,
    Tel1 TEXT,
    Tel2 TEXT,
    Tel3 TEXT,
    Fax1 TEXT,
    Fax2 TEXT,
    Fax3 TEXT,
    PmtCheck0 INTEGER,
    PmtCheck1 INTEGER,
    PmtYear TEXT,
    PmtNo TEXT,
    TAddress TEXT,
    City TEXT,
    HoKoType INTEGER,
    KengyoNaiyo TEXT,
    CorpNum1 TEXT,
    CorpNum2 TEXT,
    CorpNum3 TEXT,
    DaijinChiji INTEGER,
    MandGCode TEXT,
    PmtDate DATETIME,
    ChPost TEXT,
    ChName TEXT,
    ChTel1 TEXT,
    ChTel2 TEXT,
    ChTel3 TEXT,
    ChFax1 TEXT,
    ChFax2 TEXT,
    ChFax3 TEXT,
    ChOffice TEXT,
    ChAddress TEXT,
    ChBrought TEXT,
    RecordUpdate DATETIME,
    InetCheckDate DATETIME
);


-- == machinery and ISO (frmKikaiIchiran, frmKikaiShashin, frmISOIchiran) ==


-- == 物品納入/業務委託経歴書, 工事進行基準, 念書 (frmBuppinGyomuKeireki, frmShinkoTekiyo, frmNensyo) ==
-- 物品納入経歴書 (frmBuppinGyomuKeireki sheet 1): rows in vno order, ItakuPrice in thousand yen (fractions kept),
-- ContractDate is date text (written CStr(CDate2(...)), repaired by ConvertDateString), CheckPrint 1/2, NoDayFlag 1/2
CREATE TABLE t12_BUPPINNONYU (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Orderer TEXT, Kenmei TEXT, PrefName TEXT, ItakuPrice REAL,
    SupplyDate DATETIME, ContractDate TEXT, CheckPrint INTEGER, SupplyDateNoDayFlag INTEGER,
    ContractDateNoDayFlag INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 業務委託経歴書 (frmBuppinGyomuKeireki sheet 2): as t12_BUPPINNONYU with 着工 and 完成 dates
CREATE TABLE t12_GYOMUITAKU (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Orderer TEXT, Kenmei TEXT, PrefName TEXT, ItakuPrice REAL,
    ChakkoDate DATETIME, FinishDate DATETIME, ContractDate TEXT, CheckPrint INTEGER, ChakkoDateNoDayFlag INTEGER,
    FinishDateNoDayFlag INTEGER, ContractDateNoDayFlag INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- one row a data file, shared: 表示期間 and 入力単位 (1 千円, 2 円) of both 経歴書 (frmBuppinGyomuKeireki),
-- print order of 使用人略歴書 (frmShiyoninRyakureki)
CREATE TABLE t99_SYSTEM_OPTION (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, NagasakiRyakuPrintOrder INTEGER, ChibaBuppinFromDate DATETIME,
    ChibaBuppinToDate DATETIME, ChibaGyomuFromDate DATETIME, ChibaGyomuToDate DATETIME, ChibaBuppinYenUnit INTEGER,
    ChibaGyomuYenUnit INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 工事進行基準適用工事一覧表 (frmShinkoTekiyo): 審査基準日 and 入力/表示金額 (1-4), one row a data file
CREATE TABLE t99_SHINKOTEKIYO_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, ReviewDate DATETIME, InputMode INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- its rows: Kijun 0/1/2 (工事進行/部分完成), SyuruiNo 業種 code 0-29, amounts in thousand yen (…K = 税込),
-- ChakkoDate/FinishDate era year-month text (R05/03)
CREATE TABLE t99_SHINKOTEKIYO_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Kijun INTEGER, SyuruiNo INTEGER, Tyumon TEXT, KojiName TEXT,
    Daikin REAL, DaikinK REAL, ZenZenkiDaikin REAL, ZenZenkiDaikinK REAL, ZenkiDaikin REAL, ZenkiDaikinK REAL,
    OldPeriodDaikin REAL, OldPeriodDaikinK REAL, TokiDaikin REAL, TokiDaikinK REAL, MiKeijoDaikin REAL,
    MiKeijoDaikinK REAL, ChakkoDate TEXT, FinishDate TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 念書 (frmNensyo): 申請日, one row a data file and PaperType (1 経営業務, 2 令3条使用人, 3 専任技術者)
CREATE TABLE t12_NENSYO_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, SubmitDate DATETIME, PaperType INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- its rows a PaperType: Print 1/2, YakuType 0/1/2 (常勤役員等 / …を直接に補佐する者), ShinType 0/1/2 (申請者 / 届出者)
CREATE TABLE t12_NENSYO_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, PaperType INTEGER, Print INTEGER, Name TEXT, Address TEXT,
    Seiyaku DATETIME, Jyokin DATETIME, Eigyosyo TEXT, YakuType INTEGER, YakuSeiyaku DATETIME, YakuAddr TEXT,
    YakuName TEXT, ShinType INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);


-- == 確認資料の送付 (frmKakuninSofu, frmKakuninSofuH25, frmKakuninSofuH26) ==
-- 主たる営業所: frmKakuninSofu (1 row), frmKakuninSofuH25 (1 row a page); MinCode is the authority text (…知事許可), PrintRyakugo/WithRound 1/2
CREATE TABLE tKAN_KAKUNINSOFU_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, SubmitDate DATETIME, MinCode TEXT, PmtCheck0 INTEGER, PmtCheck1 INTEGER,
    PmtYear TEXT, PmtNo TEXT, PrefName TEXT, AcceptDate DATETIME, KyokaKubun TEXT, OfficeName TEXT,
    OfficeAddress TEXT, OfficeTel TEXT, TokuGyoshu TEXT, HanGyoshu TEXT, PrintRyakugo INTEGER, WithRound INTEGER,
    SekininshaName TEXT, SekininshaBirthday DATETIME, SekininshaJuminhyo TEXT, SekininshaHoken TEXT,
    SekininshaToki TEXT, SekininshaKyoka TEXT, SenninName0 TEXT, SenninName1 TEXT, SenninName2 TEXT, SenninName3 TEXT,
    SenninName4 TEXT, SenninGyoshu0 TEXT, SenninGyoshu1 TEXT, SenninGyoshu2 TEXT, SenninBirthday0 DATETIME,
    SenninBirthday1 DATETIME, SenninBirthday2 DATETIME, SenninBirthday3 DATETIME, SenninBirthday4 DATETIME,
    SenninJuminhyo0 TEXT, SenninJuminhyo1 TEXT, SenninJuminhyo2 TEXT, SenninJuminhyo3 TEXT, SenninJuminhyo4 TEXT,
    SenninHoken0 TEXT, SenninHoken1 TEXT, SenninHoken2 TEXT, SenninHoken3 TEXT, SenninHoken4 TEXT, SenninKeiken0 TEXT,
    SenninKeiken1 TEXT, SenninKeiken2 TEXT, SenninKeiken3 TEXT, SenninKeiken4 TEXT, HokenKanyu TEXT,
    OfficeDocument TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 従たる営業所: page = office (1-based), vno = page within the office (H25)
CREATE TABLE tKAN_KAKUNINSOFU_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, SubmitDate DATETIME, MinCode TEXT, PmtCheck0 INTEGER,
    PmtCheck1 INTEGER, PmtYear TEXT, PmtNo TEXT, OfficeName TEXT, OfficeAddress TEXT, OfficeTel TEXT, TokuGyoshu TEXT,
    HanGyoshu TEXT, ShiyoninName TEXT, ShiyoninBirthday DATETIME, ShiyoninJuminhyo TEXT, ShiyoninHoken TEXT,
    ShiyoninIninjo TEXT, SenninName0 TEXT, SenninName1 TEXT, SenninName2 TEXT, SenninName3 TEXT, SenninName4 TEXT,
    SenninGyoshu0 TEXT, SenninGyoshu1 TEXT, SenninGyoshu2 TEXT, SenninBirthday0 DATETIME, SenninBirthday1 DATETIME,
    SenninBirthday2 DATETIME, SenninBirthday3 DATETIME, SenninBirthday4 DATETIME, SenninJuminhyo0 TEXT,
    SenninJuminhyo1 TEXT, SenninJuminhyo2 TEXT, SenninJuminhyo3 TEXT, SenninJuminhyo4 TEXT, SenninHoken0 TEXT,
    SenninHoken1 TEXT, SenninHoken2 TEXT, SenninHoken3 TEXT, SenninHoken4 TEXT, SenninKeiken0 TEXT,
    SenninKeiken1 TEXT, SenninKeiken2 TEXT, SenninKeiken3 TEXT, SenninKeiken4 TEXT, HokenKanyu TEXT,
    OfficeDocument TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- frmKakuninSofuH26 header: MinCode is the cboMinCode index (0 = 大臣, 1-47 prefectures), EigyouNum = grid rows - 1
CREATE TABLE tKAN_KAKUNINSOFULIGHT_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, SubmitDate DATETIME, AccepteDate DATETIME, MinCode INTEGER, PmtCheck0 INTEGER,
    PmtCheck1 INTEGER, PmtYear TEXT, PmtNo TEXT, ShuCheck0 INTEGER, ShuCheck1 INTEGER, EigyouNum INTEGER,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- frmKakuninSofuH26 grid: vno = grid row (1 = 主たる営業所), flags 1/0
CREATE TABLE tKAN_KAKUNINSOFULIGHT_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Print INTEGER, OfficeName TEXT, Kanrisekininsya INTEGER,
    Rei3shiyounin INTEGER, Sennin INTEGER, Eigyousyo INTEGER, HokenKanyu INTEGER, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);


-- == staff and engineers (frmJitsumuMoshitate, frmJitsumuMeibo, frmJitsumuSyunin, frmGijutsuShokuinIchiran, frmKanriJukoMeibo, frmGijutsushaKeireki, frmGmeiboKakunin, frmShokaiIchiran) ==


-- == permit papers (frmKyokaKakuninShomei, frmKyokaShomeiHyogo, frmShomeiNegaiHyogo, frmKyokaShomeiNagasaki/Nara/Tokyo, 表紙, frmEtsurantaisyogai) ==


-- == 略歴書, 確認票, 役員等氏名一覧表, 訂正届 (frmSenninRyakureki, frmShiyoninRyakureki, frmSonotaShokuinKakuninHyo, frmYakuNameIchiran, frmTeiseiTodokede_Garvitra) ==


-- == checklist, 兼業, 経審, 変更届 and other covers (frmCheckListSizuoka, frmKengyoSeiriList, frmKeishinTeishutsuhyo, frmKeishinChosho, frmKeishinHyoshiOsaka, frmKessanHenkoOsaka, frmKeiriKakunin, frmHenkoTeisei, frmHenkoTodoke*, frmBetsutojiHyoshi) ==


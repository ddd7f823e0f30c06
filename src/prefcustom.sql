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
-- 建設機械の保有状況一覧表 (frmKikaiIchiran, ISO columns from frmKikaiIchiranISO). MinCode is the permit list index as
-- two digits ("-01" none), PmtYear/PmtNo keep their leading zeros.
CREATE TABLE t99_KIKAIICHIRAN_MAIN (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, addr1 TEXT,
    ReviewDate DATETIME, MinCode TEXT, PmtCheck0 INTEGER, PmtCheck1 INTEGER, PmtYear TEXT, PmtNo TEXT,
    PromiseDate DATETIME, SubmitDate DATETIME, ISO9001_Ninsho TEXT, ISO9001_Office TEXT, ISO9001_ConstOffice TEXT,
    ISO9001_Gyoshu TEXT, ISO9001_ValidStart DATETIME, ISO9001_ValidEnd DATETIME, ISO14001_Ninsho TEXT,
    ISO14001_Office TEXT, ISO14001_ConstOffice TEXT, ISO14001_Gyoshu TEXT, ISO14001_ValidStart DATETIME,
    ISO14001_ValidEnd DATETIME, RecordUpdate DATETIME, InetCheckDate DATETIME
);
-- Its rows (frmKikaiIchiran, and TakePicDate/MachineNum/CheckSubmitPic from frmKikaiShashin). CheckPeriod holds an era
-- date string or free text, HaiGas the label, the *NoDayFlag columns 1/2/3.
CREATE TABLE t99_KIKAIICHIRAN_SUB (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER, No INTEGER, MachineType INTEGER, MachineTypeStr TEXT,
    Maker TEXT, Model TEXT, SerialNum TEXT, ShoyuLease INTEGER, ShoyuLeaseStr TEXT, GetDate DATETIME,
    LeaseStart DATETIME, LeaseEnd DATETIME, CheckPeriod TEXT, JidoKoshin INTEGER, Attachment TEXT, Weight TEXT,
    Bucket TEXT, ExpiryDate DATETIME, SelfCheck INTEGER, SelfCheckStr TEXT, Biko TEXT, JishuKensaKishu TEXT,
    LeaseType TEXT, Moushidesho INTEGER, ShubetsuKikaku TEXT, "Check" INTEGER, TeitohoHani TEXT, Abirity TEXT,
    KikaiSonryoKubun TEXT, SonryoCode1 TEXT, SonryoCode2 TEXT, SonryoCode3 TEXT, HaiGas TEXT, MachineName TEXT,
    SelfCheckNo TEXT, CheckTarget INTEGER, OnRoad INTEGER, UserName TEXT, CheckCorpName TEXT, CheckRecord INTEGER,
    CheckPromise INTEGER, TakePicDate DATETIME, MachineNum TEXT, CheckSubmitPic INTEGER, GetDateNoDayFlag INTEGER,
    LeaseStartNoDayFlag INTEGER, LeaseEndNoDayFlag INTEGER, CheckDateNoDayFlag INTEGER, ExpiryDateNoDayFlag INTEGER,
    AboutLease TEXT, ZennenShinsa INTEGER, MaxLoad TEXT, CarWeight TEXT, LiftLoad TEXT, ShinkiKeisai INTEGER,
    Shinsya INTEGER, DumpTruckRegDate DATETIME, DumpTruckExpiryDate DATETIME, DumpTruckRegDateNoDayFlag INTEGER,
    DumpTruckExpiryDateNoDayFlag INTEGER, HyojiNum TEXT, JikaEigyo INTEGER, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);
-- ISO9001/ISO14001 取得状況一覧表 (frmISOIchiran). No is the grid text ("" on new rows).
CREATE TABLE t99_ISO9001ICHIRAN_MAIN (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, ReviewDate DATETIME,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE t99_ISO9001ICHIRAN_SUB (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER, No TEXT, ConstOffice TEXT, ISOOffice TEXT, Ninsho TEXT,
    NinshoNo TEXT, ValidStart DATETIME, ValidEnd DATETIME, KikanName TEXT, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);
CREATE TABLE t99_ISO14001ICHIRAN_MAIN (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, ReviewDate DATETIME,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE t99_ISO14001ICHIRAN_SUB (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER, No TEXT, ConstOffice TEXT, ISOOffice TEXT, Ninsho TEXT,
    NinshoNo TEXT, ValidStart DATETIME, ValidEnd DATETIME, KikanName TEXT, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);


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
-- 主たる営業所: frmKakuninSofu (1 row), frmKakuninSofuH25 (1 row a page), MinCode is the authority text (…知事許可), PrintRyakugo/WithRound 1/2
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
-- 技術職員実務経験申立書 (frmJitsumuMoshitate): one MAIN row a page (one engineer), PageRow (10) SUB rows a page.
-- GyoshuCode0/1 are the trade combo indexes (0 = blank, n = code n). The SUB columns keep the grid text as typed.
CREATE TABLE t27_JITSUMU_MOSHITATE_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, Name TEXT, Furigana TEXT, Birthday DATETIME,
    GyoshuCode0 INTEGER, GyoshuCode1 INTEGER, SubmitDate DATETIME, RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE t27_JITSUMU_MOSHITATE_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, GyoshuCode TEXT, FromNengo TEXT, FromYear TEXT,
    FromMonth TEXT, ToNengo TEXT, ToYear TEXT, ToMonth TEXT, TotalYear TEXT, TotalMonth TEXT, CorpName TEXT,
    JitsumuDetail TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 実務経験者名簿 (frmJitsumuMeibo): one row a grid row. GyoshuCode is the trade code of the short trade name,
-- Zaiseki_Start/End the era year-month text ("R05/03"), the month counts Null when blank or 0.
CREATE TABLE t45_JITSUMU_MEIBO_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Name TEXT, Birthday DATETIME, GyoshuCode INTEGER, Kubun TEXT,
    School_Shikaku TEXT, Kinmu TEXT, Zaiseki_Start TEXT, Zaiseki_End TEXT, Zaiseki_Month INTEGER,
    Jitsumu_Month INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 実務経験による主任技術者の届出書 (frmJitsumuSyunin): one row a page (vno 1). Kubun is the combo index as text,
-- ShikakuCode "01"/"02", GyosyuCode "01".."29".
CREATE TABLE t19_JITSUMUSYUNIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, SubmitDate DATETIME, Kubun TEXT, Furigana TEXT,
    Name1 TEXT, Birthday1 DATETIME, ShikakuCode TEXT, GyosyuCode TEXT, Name2 TEXT, Birthday2 DATETIME,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 001及び002資格の技術職員名簿一覧表 (frmGijutsuShokuinIchiran): the header row and one row a grid row.
-- SotsugyoDate is era year-month text, SenmonComp/SenmonTitle 1 (checked) or 2, the codes keep their zeros.
CREATE TABLE tKAN_001_002_GIJUTSUSHOKUIN_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, ReviewDate DATETIME, Shomeisha TEXT, CorpName TEXT, Yakusyoku TEXT,
    Address TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE tKAN_001_002_GIJUTSUSHOKUIN_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Page INTEGER, No INTEGER, Name TEXT, Birthday DATETIME,
    School_Gakka TEXT, SotsugyoDate TEXT, SenmonComp INTEGER, SenmonTitle INTEGER, GyoshuCode0 TEXT,
    ShikakuCode0 TEXT, KeikenNensu0 INTEGER, GyoshuCode1 TEXT, ShikakuCode1 TEXT, KeikenNensu1 INTEGER,
    Biko TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- １級監理受講者名簿 (frmKanriJukoMeibo, mdlKanrijukoMeibo): the review date with the yearly-update flag
-- (KoshinFlag 1 = update pending), and one row a grid row. Print/ShinkiKeisai 1 or 2, KoshuJuko 0/1/2,
-- No is kept as the text of the cell.
CREATE TABLE t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, ReviewDate DATETIME, KoshinFlag INTEGER, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);
CREATE TABLE t99_KEISHIN_1KYUKANRI_JYUKOMEIBO_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, ShikakuKanriJukoID INTEGER, Print INTEGER, No TEXT,
    ShinkiKeisai INTEGER, Name TEXT, Birthday DATETIME, Age INTEGER, GyoshuCode0 TEXT, ShikakuCode0 TEXT,
    KoshuJuko0 INTEGER, GyoshuCode1 TEXT, ShikakuCode1 TEXT, KoshuJuko1 INTEGER, KanriShikakuNo TEXT,
    KanriShikakuLimit DATETIME, ShuryoDate DATETIME, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 技術者経歴書 (frmGijutsushaKeireki), 技術職員名簿確認 (frmGmeiboKakunin), 役員等の氏名一覧 (frmShokaiIchiran):
-- one row a grid row (mdlListTable). The licence names and dates are lines joined by CRLF (stored LF).
CREATE TABLE t99_GIJUTSUSHA_KEIREKI_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Name TEXT, Age INTEGER, School TEXT, Senko TEXT, Keireki TEXT,
    JitsumuNen TEXT, LicenseName TEXT, LicenseDate TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE t99_GMEIBO_KAKUNIN_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Name TEXT, Saiyo DATETIME, KanriShikaku_Start DATETIME,
    KanriShikaku_End DATETIME, KanriKoshu_Start DATETIME, KanriKoshu_End DATETIME, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);
CREATE TABLE t10_SHOKAI_ICHIRAN_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Name TEXT, Kana TEXT, Birthday DATETIME, Seibetu TEXT,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);


-- == permit papers (frmKyokaKakuninShomei, frmKyokaShomeiHyogo, frmShomeiNegaiHyogo, frmKyokaShomeiNagasaki/Nara/Tokyo, 表紙, frmEtsurantaisyogai) ==
-- 許可証明の書類の見出し: one row a page for frmKyokaKakuninShomei, the first row read and written by the Hyogo,
-- Nagasaki, Nara and Tokyo forms. Flags PrintRyakugo/WithRound are 1/2, KakuninShomei 0/1/2, KyokaGyoshu codes joined by #.
CREATE TABLE t99_KYOKA_KAKUNINSHOMEI_MAIN (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  page INTEGER, vno INTEGER,
  KakuninShomei INTEGER, NeedNum INTEGER, SubmitDate DATETIME,
  KyokaCorpName TEXT, KyokaApfName TEXT, KyokaAddress TEXT, PrintRyakugo INTEGER, WithRound INTEGER,
  ShiyoMokuteki TEXT, TeishutsuSaki TEXT, Biko TEXT, KyokaGyoshu TEXT, CheckDate DATETIME,
  PmtDate DATETIME, KyokaGyoshu_Han TEXT, KyokaGyoshu_Toku TEXT,
  ShinseishaAddress TEXT, ShinseishaName TEXT, ShinseishaFrigana TEXT, ShinseiTanto TEXT, GetHopeDate DATETIME,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 許可業種の行: four rows a page (page, vno), MinCode 0/1/2, the trade flags 1/2.
CREATE TABLE t99_KYOKA_KAKUNINSHOMEI_SUB (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  page INTEGER, vno INTEGER,
  MinCode INTEGER, PmtDate DATETIME, PmtType TEXT, PmtYear TEXT, PmtNo TEXT,
  Doboku INTEGER, Kenchiku INTEGER, Daiku INTEGER, Sakan INTEGER, TobiDoko INTEGER, Ishi INTEGER, Yane INTEGER, Denki INTEGER, Kan INTEGER, Tile INTEGER,
  KoKozobutsu INTEGER, Tekkin INTEGER, Hoso INTEGER, Shunsetsu INTEGER, Bankin INTEGER, Glass INTEGER, Toso INTEGER, Bosui INTEGER, Naiso INTEGER, KikaiKigu INTEGER,
  NetsuZetsuen INTEGER, DenkiTsushin INTEGER, Zoen INTEGER, Sakusei INTEGER, Tategu INTEGER, Suido INTEGER, Shobo INTEGER, Seiso INTEGER, Kaitai INTEGER,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 証明願 (frmShomeiNegaiHyogo): one row a data file, filled from 許可証明願 by its 証明願 button.
CREATE TABLE t28_SHOMEI_NEGAI (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  page INTEGER,
  SubmitDate DATETIME, ShiyoMokuteki TEXT,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE t27_KYOKA_SHINSEI_HYOSHI (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  Shinki INTEGER, KyokaGaeShinki INTEGER, HanTokuShinki INTEGER, GyoshuTsuika INTEGER, Koshin INTEGER,
  HanToku_Gyoshu INTEGER, HanToku_Koshin INTEGER, Gyoshu_Koshin INTEGER, HanToku_Gyoshu_Koshin INTEGER,
  Doboku_Han INTEGER, Doboku_Toku INTEGER, Kenchiku_Han INTEGER, Kenchiku_Toku INTEGER, Daiku_Han INTEGER, Daiku_Toku INTEGER, Sakan_Han INTEGER, Sakan_Toku INTEGER, TobiDoko_Han INTEGER, TobiDoko_Toku INTEGER,
  Ishi_Han INTEGER, Ishi_Toku INTEGER, Yane_Han INTEGER, Yane_Toku INTEGER, Denki_Han INTEGER, Denki_Toku INTEGER, Kan_Han INTEGER, Kan_Toku INTEGER, Tile_Han INTEGER, Tile_Toku INTEGER,
  KoKozobutsu_Han INTEGER, KoKozobutsu_Toku INTEGER, Tekkin_Han INTEGER, Tekkin_Toku INTEGER, Hoso_Han INTEGER, Hoso_Toku INTEGER, Shunsetsu_Han INTEGER, Shunsetsu_Toku INTEGER, Bankin_Han INTEGER, Bankin_Toku INTEGER,
  Glass_Han INTEGER, Glass_Toku INTEGER, Toso_Han INTEGER, Toso_Toku INTEGER, Bosui_Han INTEGER, Bosui_Toku INTEGER, Naiso_Han INTEGER, Naiso_Toku INTEGER, KikaiKigu_Han INTEGER, KikaiKigu_Toku INTEGER,
  NetsuZetsuen_Han INTEGER, NetsuZetsuen_Toku INTEGER, DenkiTsushin_Han INTEGER, DenkiTsushin_Toku INTEGER, Zoen_Han INTEGER, Zoen_Toku INTEGER, Sakusei_Han INTEGER, Sakusei_Toku INTEGER, Tategu_Han INTEGER, Tategu_Toku INTEGER,
  Suido_Han INTEGER, Suido_Toku INTEGER, Shobo_Han INTEGER, Shobo_Toku INTEGER, Seiso_Han INTEGER, Seiso_Toku INTEGER, Kaitai_Han INTEGER, Kaitai_Toku INTEGER,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE t28_KYOKA_SHINSEI_HYOSHI (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  ShoriJiko0 TEXT, ShoriJiko1 TEXT, ShoriJiko2 TEXT, ShoriJiko3 TEXT,
  ShoriDate0 DATETIME, ShoriDate1 DATETIME, ShoriDate2 DATETIME, ShoriDate3 DATETIME, ShoriDate4 DATETIME,
  ShoriKeika0 TEXT, ShoriKeika1 TEXT, ShoriKeika2 TEXT, ShoriKeika3 TEXT, ShoriKeika4 TEXT,
  Tantosha0 TEXT, Tantosha1 TEXT, Tantosha2 TEXT, Tantosha3 TEXT, Tantosha4 TEXT,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE tKYOKA_SHINSEI_HYOSHI_ETSURANHUKA (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  Keikan INTEGER, Keikan_Betsu INTEGER, Sennin INTEGER, Sennin_Syosyo INTEGER, Jitsumu INTEGER, Shido INTEGER, Kokka INTEGER,
  Shinseisya INTEGER, Shiyonin INTEGER, Tokijiko_Koken INTEGER, ShityosonSyomei INTEGER, Kabunushi INTEGER, SyogyoTokibo INTEGER,
  Tokijiko_Dairi INTEGER, Nozei INTEGER, OfficeMap INTEGER, OfficePhoto INTEGER, Ininjyo INTEGER, Doc7no3 INTEGER,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE t33_KYOKA_SHINSEI_HENKO_HYOSHI (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  vno INTEGER,
  Todoke1 INTEGER, Todoke2 INTEGER, Todoke3 INTEGER, Todoke4 INTEGER, Todoke5 INTEGER, Todoke6 INTEGER, Todoke7 INTEGER,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE t14_KYOKA_SHINSEI_HYOSHI_ETSURANTAISHOGAI (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  ShinseiTitle TEXT,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE t14_KYOKA_HENKO_HYOSHI_ETSURANTAISHOGAI (
  ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT,
  HenkotodokeTitle TEXT,
  RecordUpdate DATETIME, InetCheckDate DATETIME
);


-- == 略歴書, 確認票, 役員等氏名一覧表, 訂正届 (frmSenninRyakureki, frmShiyoninRyakureki, frmSonotaShokuinKakuninHyo, frmYakuNameIchiran, frmTeiseiTodokede_Garvitra) ==
-- 専任技術者の略歴書 (12): one row a page (page 1-based)
CREATE TABLE t12_SENNINRYAKUREKI_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, Name TEXT, Birthday DATETIME, Address TEXT, Post TEXT,
    CheckDate DATETIME, Shomeisha TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 職歴: 6 rows a page (vno 1-6), every slot written, blanks included
CREATE TABLE t12_SENNINRYAKUREKI_SHOKUREKI (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, WorkStart DATETIME, WorkEnd DATETIME,
    WorkDetail TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 賞罰: 2 rows a page (vno 1-2)
CREATE TABLE t12_SENNINRYAKUREKI_SHOBATSU (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, ShobatsuDate DATETIME, ShobatsuDetail TEXT
);

-- 使用人（技術職員）略歴書 (42): one row a page (person), Sennin 1/2
CREATE TABLE t42_SHIYONIN_RYAKUREKI_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, Name TEXT, Sennin INTEGER, Birthday DATETIME,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 職歴 rows of a page: SyuruiNo 0-29 (業種), FromDateNoDayFlag/ToDateNoDayFlag 1 = 年月のみ / 2
CREATE TABLE t42_SHIYONIN_RYAKUREKI_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, FromDate DATETIME, ToDate DATETIME, Office TEXT,
    Post TEXT, SyuruiNo INTEGER, TotalYear TEXT, TotalMonth TEXT, FromDateNoDayFlag INTEGER, ToDateNoDayFlag INTEGER,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- options of a data file, one row: NagasakiRyakuPrintOrder 1-4 (使用人略歴書の出力順), and the Chiba
-- 物品納入/業務委託 period and unit (1 千円 / 2 円) that frmBuppinGyomuKeireki reads and writes
CREATE TABLE t99_SYSTEM_OPTION (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, NagasakiRyakuPrintOrder INTEGER, ChibaBuppinFromDate DATETIME,
    ChibaBuppinToDate DATETIME, ChibaGyomuFromDate DATETIME, ChibaGyomuToDate DATETIME, ChibaBuppinYenUnit INTEGER,
    ChibaGyomuYenUnit INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- その他職員等確認票 (2): one row a data file, counts are whole numbers
CREATE TABLE t02_SONOTASHOKUIN_KAKUNIN_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, ReviewDate DATETIME, GMeiboNum INTEGER, CPANum INTEGER,
    AccNum INTEGER, OthersNum INTEGER, AllNum INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 経理に関する資格を有する者: flags 1/2
CREATE TABLE t02_SONOTASHOKUIN_KAKUNIN_KEIRI (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, AccName TEXT, AccBirthday DATETIME, AccCPACheck INTEGER,
    Acc2ndAccCheck INTEGER, IsGijyutsusya INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- その他の職員: flags 1/2
CREATE TABLE t02_SONOTASHOKUIN_KAKUNIN_SONOTA (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, OthersName TEXT, OthersBirthday DATETIME, YakuinCheck INTEGER,
    SyomuCheck INTEGER, KeiriCheck INTEGER, EigyoCheck INTEGER, OthersCheck INTEGER, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

-- 役員等氏名一覧表 (11, 13, 14, 21, 22): SubmitOffice 1 県庁 / 2 土木事務所, Shinki/Koshin/Tsuika 1/2
CREATE TABLE tKYOKA_YAKUINNAME_ITIRAN_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, SubmitOffice INTEGER, SubmitOfficeName TEXT, SubmitDate DATETIME,
    Shinki INTEGER, Koshin INTEGER, Tsuika INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 役員: Print 1/2, Seibetu 0 / 1 男 / 2 女
CREATE TABLE tKYOKA_YAKUINNAME_ITIRAN_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Print INTEGER, Name TEXT, Kana TEXT, Seibetu INTEGER,
    BirthDay DATETIME, Yakusyoku TEXT, Address TEXT, Honseki TEXT, ZipCode TEXT, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

-- 訂正等の届出書 (106, 27): 届出日, one row a data file
CREATE TABLE t99_TEISEI_TODOKE_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, SubmitDate DATETIME, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- one row a page: SubmitCheck1-3 and UsualPmtCheck0/1 are 1/2, rows 0-4 of the 訂正 grid
CREATE TABLE t99_TEISEI_TODOKE_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, SubmitCheck1 INTEGER, SubmitCheck2 INTEGER,
    SubmitCheck3 INTEGER, ReceptionDate DATETIME, TodokedeJiko0 TEXT, TodokedeJiko1 TEXT, TodokedeJiko2 TEXT,
    TodokedeJiko3 TEXT, TodokedeJiko4 TEXT, Yoshiki0 TEXT, Yoshiki1 TEXT, Yoshiki2 TEXT, Yoshiki3 TEXT, Yoshiki4 TEXT,
    TeiseiNaiyo0 TEXT, TeiseiNaiyo1 TEXT, TeiseiNaiyo2 TEXT, TeiseiNaiyo3 TEXT, TeiseiNaiyo4 TEXT,
    UsualAccountStart DATETIME, UsualAccountEnd DATETIME, UsualAddr TEXT, UsualCorpName TEXT, UsualApfName TEXT,
    UsualPost TEXT, UsualPmtCheck0 INTEGER, UsualPmtCheck1 INTEGER, UsualPmtYear TEXT, UsualPmtNo TEXT, Naiyo TEXT,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);


-- == checklist, 兼業, 経審, 変更届 and other covers (frmCheckListSizuoka, frmKengyoSeiriList, frmKeishinTeishutsuhyo, frmKeishinChosho, frmKeishinHyoshiOsaka, frmKessanHenkoOsaka, frmKeiriKakunin, frmHenkoTeisei, frmHenkoTodoke*, frmBetsutojiHyoshi) ==

-- 建設業許可 申請者用チェックリスト (22, ViewMode 0): one row a data file, flags 1/2 (申請区分 and 29 trades × 般/特)
CREATE TABLE tKYOKA_CHECKLIST_SHINSEISYA_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Shinki INTEGER, KyokaGaeShinki INTEGER, HanTokuShinki INTEGER,
    GyoshuTsuika INTEGER, Koshin INTEGER, HanToku_Gyoshu INTEGER, HanToku_Koshin INTEGER, Gyoshu_Koshin INTEGER,
    HanToku_Gyoshu_Koshin INTEGER, Doboku_Han INTEGER, Kenchiku_Han INTEGER, Daiku_Han INTEGER, Sakan_Han INTEGER,
    TobiDoko_Han INTEGER, Ishi_Han INTEGER, Yane_Han INTEGER, Denki_Han INTEGER, Kan_Han INTEGER, Tile_Han INTEGER,
    KoKozobutsu_Han INTEGER, Tekkin_Han INTEGER, Hoso_Han INTEGER, Shunsetsu_Han INTEGER, Bankin_Han INTEGER,
    Glass_Han INTEGER, Toso_Han INTEGER, Bosui_Han INTEGER, Naiso_Han INTEGER, KikaiKigu_Han INTEGER,
    NetsuZetsuen_Han INTEGER, DenkiTsushin_Han INTEGER, Zoen_Han INTEGER, Sakusei_Han INTEGER, Tategu_Han INTEGER,
    Suido_Han INTEGER, Shobo_Han INTEGER, Seiso_Han INTEGER, Kaitai_Han INTEGER, Doboku_Toku INTEGER,
    Kenchiku_Toku INTEGER, Daiku_Toku INTEGER, Sakan_Toku INTEGER, TobiDoko_Toku INTEGER, Ishi_Toku INTEGER,
    Yane_Toku INTEGER, Denki_Toku INTEGER, Kan_Toku INTEGER, Tile_Toku INTEGER, KoKozobutsu_Toku INTEGER,
    Tekkin_Toku INTEGER, Hoso_Toku INTEGER, Shunsetsu_Toku INTEGER, Bankin_Toku INTEGER, Glass_Toku INTEGER,
    Toso_Toku INTEGER, Bosui_Toku INTEGER, Naiso_Toku INTEGER, KikaiKigu_Toku INTEGER, NetsuZetsuen_Toku INTEGER,
    DenkiTsushin_Toku INTEGER, Zoen_Toku INTEGER, Sakusei_Toku INTEGER, Tategu_Toku INTEGER, Suido_Toku INTEGER,
    Shobo_Toku INTEGER, Seiso_Toku INTEGER, Kaitai_Toku INTEGER, SubmitDate DATETIME, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

-- 届出者用チェックリスト (ViewMode 1): 土木事務所 name and 届出日
CREATE TABLE tKYOKA_CHECKLIST_TODOKEDESYA_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, DobokuJimusyo TEXT, SubmitDate DATETIME, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

-- one row a page (page 1-based): 経管, 期間計算 15 trade codes ("0"-"30" as text) and dates, 3 totals (年/月), 専任, 補佐 x3
CREATE TABLE tKYOKA_CHECKLIST_SHINSEISYA_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, KeikanName TEXT, Kikan_Gyosyu1 TEXT, Kikan_Date1 DATETIME,
    Kikan_Gyosyu2 TEXT, Kikan_Date2 DATETIME, Kikan_Gyosyu3 TEXT, Kikan_Date3 DATETIME, Kikan_Gyosyu4 TEXT,
    Kikan_Date4 DATETIME, Kikan_Gyosyu5 TEXT, Kikan_Date5 DATETIME, Kikan_Gyosyu6 TEXT, Kikan_Date6 DATETIME,
    Kikan_Gyosyu7 TEXT, Kikan_Date7 DATETIME, Kikan_Gyosyu8 TEXT, Kikan_Date8 DATETIME, Kikan_Gyosyu9 TEXT,
    Kikan_Date9 DATETIME, Kikan_Gyosyu10 TEXT, Kikan_Date10 DATETIME, Kikan_Gyosyu11 TEXT, Kikan_Date11 DATETIME,
    Kikan_Gyosyu12 TEXT, Kikan_Date12 DATETIME, Kikan_Gyosyu13 TEXT, Kikan_Date13 DATETIME, Kikan_Gyosyu14 TEXT,
    Kikan_Date14 DATETIME, Kikan_Gyosyu15 TEXT, Kikan_Date15 DATETIME, KikanSUM_Year1 INTEGER,
    KikanSUM_Month1 INTEGER, KikanSUM_Year2 INTEGER, KikanSUM_Month2 INTEGER, KikanSUM_Year3 INTEGER,
    KikanSUM_Month3 INTEGER, SenninName TEXT, HosaZaiName TEXT, HosaRouName TEXT, HosaGyoName TEXT,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

CREATE TABLE tKYOKA_CHECKLIST_TODOKEDESYA_SUB (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, page INTEGER, vno INTEGER, KeikanName TEXT, Kikan_Gyosyu1 TEXT, Kikan_Date1 DATETIME,
    Kikan_Gyosyu2 TEXT, Kikan_Date2 DATETIME, Kikan_Gyosyu3 TEXT, Kikan_Date3 DATETIME, Kikan_Gyosyu4 TEXT,
    Kikan_Date4 DATETIME, Kikan_Gyosyu5 TEXT, Kikan_Date5 DATETIME, Kikan_Gyosyu6 TEXT, Kikan_Date6 DATETIME,
    Kikan_Gyosyu7 TEXT, Kikan_Date7 DATETIME, Kikan_Gyosyu8 TEXT, Kikan_Date8 DATETIME, Kikan_Gyosyu9 TEXT,
    Kikan_Date9 DATETIME, Kikan_Gyosyu10 TEXT, Kikan_Date10 DATETIME, Kikan_Gyosyu11 TEXT, Kikan_Date11 DATETIME,
    Kikan_Gyosyu12 TEXT, Kikan_Date12 DATETIME, Kikan_Gyosyu13 TEXT, Kikan_Date13 DATETIME, Kikan_Gyosyu14 TEXT,
    Kikan_Date14 DATETIME, Kikan_Gyosyu15 TEXT, Kikan_Date15 DATETIME, KikanSUM_Year1 INTEGER,
    KikanSUM_Month1 INTEGER, KikanSUM_Year2 INTEGER, KikanSUM_Month2 INTEGER, KikanSUM_Year3 INTEGER,
    KikanSUM_Month3 INTEGER, SenninName TEXT, HosaZaiName TEXT, HosaRouName TEXT, HosaGyoName TEXT,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 兼業費用等整理表 (19): 売上区分 amounts (whole yen, up to 15 digits), AutoSum 1/2
CREATE TABLE t19_KENGYOSEIRILIST_MAIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, Kanko REAL, Kengyo REAL, Gokei REAL, AutoSum INTEGER,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 費用区分: one row a grid row (vno 1-27), RowIndex = row code (0-25, 99 = 合計)
CREATE TABLE t19_KENGYOSEIRILIST_SUB_HIYO (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, RowIndex INTEGER, Kingaku REAL, KankoKamoku TEXT, KankoKingaku REAL,
    Seizo REAL, Hankan REAL, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 完成工事原価: one row a grid row (vno 1-6), RowIndex 0-4, 99 = 合計
CREATE TABLE t19_KENGYOSEIRILIST_SUB_GENKA (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, vno INTEGER, RowIndex INTEGER, KojiHiyo REAL, KishuMisei REAL, KimatuMisei REAL,
    Genka REAL, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 経営規模等評価申請等提出票 (12, 23): MinCode 0-2 (cboMinCode index + 1), flags 1/2, PmtYear/PmtNo with leading zeros
CREATE TABLE t99_KEISHIN_TEISHUTSUHYO (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, addr1 TEXT, ReviewDate DATETIME,
    MinCode INTEGER, PmtCheck0 INTEGER, PmtCheck1 INTEGER, PmtYear TEXT, PmtNo TEXT, Shinsei_Seikyu INTEGER,
    HyokaShinsei INTEGER, HyoteichiSeikyu INTEGER, Moshitate_Seikyu INTEGER, SaishinsaMoshitate INTEGER,
    Moshitate_Seikyu_Kaisei INTEGER, SaishinsaMoshitate_Kaisei INTEGER, Doboku INTEGER, Kenchiku INTEGER,
    Daiku INTEGER, Sakan INTEGER, TobiDoko INTEGER, Ishi INTEGER, Yane INTEGER, Denki INTEGER, Kan INTEGER,
    Tile INTEGER, KoKozobutsu INTEGER, Tekkin INTEGER, Hoso INTEGER, Shunsetsu INTEGER, Bankin INTEGER,
    Glass INTEGER, Toso INTEGER, Bosui INTEGER, Naiso INTEGER, KikaiKigu INTEGER, NetsuZetsuen INTEGER,
    DenkiTsushin INTEGER, Zoen INTEGER, Sakui INTEGER, Kengu INTEGER, Suido INTEGER, Shobo INTEGER, Seiso INTEGER,
    Kaitai INTEGER, KojiTsumiage INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 審査調書 (29): one check a document row, 0 blank / 1 ○ / 2 × / 3 －, Re_ for 再審査用
CREATE TABLE t29_KEISHIN_CHOSHO (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, KeishinShinseisho INTEGER, Kankodaka INTEGER, Sonota INTEGER, GijutsuShokuin INTEGER,
    BunsekiKekka INTEGER, OldKeishinKekka INTEGER, KojiKeireki INTEGER, Keiyakusho INTEGER, KeiyakuKakunin INTEGER,
    ShikakuKakunin INTEGER, KanriGijutsusha INTEGER, KinmuJittaiShomei INTEGER, ShukkinKyuyo INTEGER,
    KeizokuKoyo INTEGER, HiHokenDaicho INTEGER, HokenNofuShomei INTEGER, ShakaiHokenKanyu INTEGER,
    KentaikyoKanyu INTEGER, TaishokuIchijikin INTEGER, KigyoNenkin INTEGER, HoteigaiRosai INTEGER,
    SaiseiKigyo INTEGER, BosaiKyotei INTEGER, KansaJushin INTEGER, KeiriJimu INTEGER, KikaiIchiran INTEGER,
    ShoyuLeaseKeiyaku INTEGER, JishukensaKiroku INTEGER, ISO_Shomei INTEGER, Shoshi INTEGER, OldKeishinHikae INTEGER,
    KakuteiShinkoku_ShotokuZei INTEGER, KakuteiShinkoku_ShohiZei INTEGER, KessanHenko INTEGER,
    UkeoiDaikinNyukin INTEGER, Biko TEXT, Re_KeishinShinseisho INTEGER, Re_Kankodaka INTEGER, Re_Sonota INTEGER,
    Re_GijutsuShokuin INTEGER, Re_OldKeishinShinseisho INTEGER, Re_BunsekiKekka INTEGER,
    Re_KinmuJittaiShomei INTEGER, Re_Shaho_Koho_HokenKettei INTEGER, Re_Shaho_Koho_HiHokenDaicho INTEGER,
    Re_Shaho_HokenKettei INTEGER, Re_Shaho_Hokensho INTEGER, Re_Shaho_HiHokenDaicho INTEGER,
    Re_Koho_Hokensho INTEGER, Re_Koho_HiHokenDaicho INTEGER, Re_Other_Hokensho INTEGER,
    Re_Other_KinmuKakunin INTEGER, Re_KeizokuKoyo INTEGER, Re_KikaiIchiran INTEGER, Re_ShoyuLeaseKeiyaku INTEGER,
    Re_JishukensaKiroku INTEGER, Re_ISO_Shomei INTEGER, Re_ShinseiShoruiFukuhon INTEGER, Re_HenshinFuto INTEGER,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 経営規模等評価申請書の表紙 (27): 通知書送付 有 1 / 無 2
CREATE TABLE t27_KEISHIN_HYOSHI (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, TsuchishoSofu INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 決算変更届の表紙 (27): flags 1/2
CREATE TABLE t27_KESSAN_HENKOTODOKE (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, Kessan INTEGER, ShiyoNinzu INTEGER, Teikan INTEGER, Hoken INTEGER, Keishin INTEGER,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 変更届 表紙 (27): flags 1/2
CREATE TABLE t27_HENKOTODOKE (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, Shogo INTEGER, Eigyosho INTEGER, Shihonkin INTEGER, HojinYakuin INTEGER,
    HojinDaihyosha INTEGER, KojinName INTEGER, Shihainin INTEGER, ReiSan INTEGER, SenninGijutusha INTEGER,
    Keiei INTEGER, KokuKan INTEGER, HaigyoAll INTEGER, Haigyo INTEGER, ShakaiHoken INTEGER, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

-- 各種変更届の表紙 (28): 提出日 and 様式 flags 1/2
CREATE TABLE t28_HENKOTODOKE (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, SubmitDate DATETIME, Format7 INTEGER, Format8_1 INTEGER, Format11_2 INTEGER,
    Format22_2 INTEGER, Format22_3 INTEGER, Format22_4 INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 変更届の表紙 (29): furigana and 変更事項 flags 1/2
CREATE TABLE t29_HENKOTODOKE (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL,
    DataFileIDStr_KY TEXT, CorpName_Furigana TEXT, ApfName_Furigana TEXT, Shogo INTEGER, Eigyosho INTEGER,
    ShihonKin INTEGER, Yakuin INTEGER, KojinGyosha INTEGER, Shihainin INTEGER, OtherEigyo INTEGER, ReiSan INTEGER,
    Kessan INTEGER, Gijutsusha INTEGER, Sekininsha INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 経理処理の適正を確認した旨の書類: keyed by CustomerID and the 決算 data-file id (DataFileID), AcPeriod0 第N期
CREATE TABLE t99_KEIRIKAKUNIN (
    disabled INTEGER, CustomerID INTEGER, DataFileID REAL, CorpName0 TEXT, AcPeriod0 INTEGER, AcDateS0 DATETIME,
    AcDateE0 DATETIME, Post0 TEXT, ConfName TEXT, ConfDate DATETIME
);

-- 変更届出書の訂正 (13): DELETE + INSERT a save (ID from GetNewID), flags 1/2, memo text, counts
CREATE TABLE t13_HENKOTODOKE_TEISEI (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileID_KY REAL, DataFileIDStr TEXT,
    DataFileIDStr_KY TEXT, vno INTEGER, SubmitDate DATETIME, KojiKeireki INTEGER, Choku3 INTEGER, Zaimu INTEGER,
    TaishakuTeisei TEXT, SonekiTeisei TEXT, KabuChukiTeisei TEXT, TaishakuNum INTEGER, SonekiNum INTEGER,
    KabuChukiNum INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME
);

-- 別とじ用表紙 知事 / 大臣 (13, 22): DELETE + INSERT a save, flags 1/2, only the boxes the layout shows are written
CREATE TABLE t13_BETSUTOJI_HYOSHI_CHIJI (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileID_KY REAL, DataFileIDStr TEXT,
    DataFileIDStr_KY TEXT, vno INTEGER, Shinki INTEGER, KyokaGaeShinki INTEGER, HanTokuShinki INTEGER,
    GyoshuTsuika INTEGER, Koshin INTEGER, HanToku_Gyoshu INTEGER, HanToku_Koshin INTEGER, Gyoshu_Koshin INTEGER,
    HanToku_Gyoshu_Koshin INTEGER, Office INTEGER, Shihon INTEGER, Yakuin INTEGER, Shihainin INTEGER,
    Shiyonin INTEGER, Kessan INTEGER, Keikan INTEGER, Sennin INTEGER, Kekkaku INTEGER, Syogo INTEGER,
    Office_New INTEGER, Office_Del INTEGER, Office_AddGyosyu INTEGER, Office_DelGyosyu INTEGER, Jigyonushi INTEGER,
    Kokka INTEGER, Office_Tel INTEGER, Doc_Keikan INTEGER, Doc_Keikan_Betsu INTEGER, Doc_Sennin INTEGER,
    Doc_Sennin_Syosyo INTEGER, Doc_Jitsumu INTEGER, Doc_Shido INTEGER, Doc_Kokka INTEGER, Doc_Shinseisya INTEGER,
    Doc_Shiyonin INTEGER, Doc_Kabunushi INTEGER, Doc_Tokijiko INTEGER, Doc_Nozei INTEGER, Doc_MiTouki INTEGER,
    Doc_Mibun INTEGER, Doc_ShikakuUtsushi INTEGER, Doc_KanriUtsushi INTEGER, Doc_22no3 INTEGER, Doc_22no4 INTEGER,
    Doc_7no2 INTEGER, Doc_7no2no1 INTEGER, Doc_7no2no2 INTEGER, ReceptDate DATETIME, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

CREATE TABLE t13_BETSUTOJI_HYOSHI_DAIJIN (
    ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileID_KY REAL, DataFileIDStr TEXT,
    DataFileIDStr_KY TEXT, vno INTEGER, Shinki INTEGER, KyokaGaeShinki INTEGER, HanTokuShinki INTEGER,
    GyoshuTsuika INTEGER, Koshin INTEGER, HanToku_Gyoshu INTEGER, HanToku_Koshin INTEGER, Gyoshu_Koshin INTEGER,
    HanToku_Gyoshu_Koshin INTEGER, Office INTEGER, Shihon INTEGER, Yakuin INTEGER, Shihainin INTEGER,
    Shiyonin INTEGER, Kessan INTEGER, Keikan INTEGER, Sennin INTEGER, Kekkaku INTEGER, Syogo INTEGER,
    Office_New INTEGER, Office_Del INTEGER, Office_AddGyosyu INTEGER, Office_DelGyosyu INTEGER, Jigyonushi INTEGER,
    Kokka INTEGER, Office_Tel INTEGER, Doc_Keikan INTEGER, Doc_Keikan_Betsu INTEGER, Doc_Sennin INTEGER,
    Doc_Sennin_Syosyo INTEGER, Doc_Jitsumu INTEGER, Doc_Shido INTEGER, Doc_Kokka INTEGER, Doc_Shinseisya INTEGER,
    Doc_Shiyonin INTEGER, Doc_Kabunushi INTEGER, Doc_Tokijiko INTEGER, Doc_Nozei INTEGER, Doc_MiTouki INTEGER,
    Doc_Mibun INTEGER, Doc_ShikakuUtsushi INTEGER, Doc_KanriUtsushi INTEGER, Doc_22no3 INTEGER, Doc_22no4 INTEGER,
    Doc_7no2 INTEGER, Doc_7no2no1 INTEGER, Doc_7no2no2 INTEGER, ReceptDate DATETIME, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);

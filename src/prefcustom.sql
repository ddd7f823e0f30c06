-- Schema of prefcustom.dat (the papers' database), run by the main-system stand-in and the tests on an
-- empty SQLite file. Types: INTEGER (ids, 0/1/2 flags, counts), REAL (DataFileID and other Double
-- values), TEXT (text that may be empty, memo text), DATETIME (dates: read back as Date, Field.Type adDate).
-- Common key columns as each table uses them: ID INTEGER, disabled INTEGER, CustomerID INTEGER,
-- DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER,
-- page INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME.
-- One CREATE TABLE a table, ending with ";", grouped by the forms that use it.

-- == core: applicant screen (frmInputShinseisha) ==


-- == machinery and ISO (frmKikaiIchiran, frmKikaiShashin, frmISOIchiran) ==
-- 建設機械の保有状況一覧表 (frmKikaiIchiran; ISO columns from frmKikaiIchiranISO). MinCode is the permit list index as
-- two digits ("-01" none); PmtYear/PmtNo keep their leading zeros.
CREATE TABLE t99_KIKAIICHIRAN_MAIN (
    ID INTEGER PRIMARY KEY, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, addr1 TEXT,
    ReviewDate DATETIME, MinCode TEXT, PmtCheck0 INTEGER, PmtCheck1 INTEGER, PmtYear TEXT, PmtNo TEXT,
    PromiseDate DATETIME, SubmitDate DATETIME, ISO9001_Ninsho TEXT, ISO9001_Office TEXT, ISO9001_ConstOffice TEXT,
    ISO9001_Gyoshu TEXT, ISO9001_ValidStart DATETIME, ISO9001_ValidEnd DATETIME, ISO14001_Ninsho TEXT,
    ISO14001_Office TEXT, ISO14001_ConstOffice TEXT, ISO14001_Gyoshu TEXT, ISO14001_ValidStart DATETIME,
    ISO14001_ValidEnd DATETIME, RecordUpdate DATETIME, InetCheckDate DATETIME
);
-- Its rows (frmKikaiIchiran, and TakePicDate/MachineNum/CheckSubmitPic from frmKikaiShashin). CheckPeriod holds an era
-- date string or free text; HaiGas the label; the *NoDayFlag columns 1/2/3.
CREATE TABLE t99_KIKAIICHIRAN_SUB (
    ID INTEGER PRIMARY KEY, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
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
    ID INTEGER PRIMARY KEY, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, ReviewDate DATETIME,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE t99_ISO9001ICHIRAN_SUB (
    ID INTEGER PRIMARY KEY, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER, No TEXT, ConstOffice TEXT, ISOOffice TEXT, Ninsho TEXT,
    NinshoNo TEXT, ValidStart DATETIME, ValidEnd DATETIME, KikanName TEXT, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);
CREATE TABLE t99_ISO14001ICHIRAN_MAIN (
    ID INTEGER PRIMARY KEY, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, CorpName0 TEXT, ApfName0 TEXT, Post0 TEXT, ReviewDate DATETIME,
    RecordUpdate DATETIME, InetCheckDate DATETIME
);
CREATE TABLE t99_ISO14001ICHIRAN_SUB (
    ID INTEGER PRIMARY KEY, disabled INTEGER, CustomerID INTEGER, DataFileID REAL, DataFileIDStr TEXT,
    DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER, No TEXT, ConstOffice TEXT, ISOOffice TEXT, Ninsho TEXT,
    NinshoNo TEXT, ValidStart DATETIME, ValidEnd DATETIME, KikanName TEXT, RecordUpdate DATETIME,
    InetCheckDate DATETIME
);


-- == 物品納入/業務委託経歴書, 工事進行基準, 念書 (frmBuppinGyomuKeireki, frmShinkoTekiyo, frmNensyo) ==


-- == 確認資料の送付 (frmKakuninSofu, frmKakuninSofuH25, frmKakuninSofuH26) ==


-- == staff and engineers (frmJitsumuMoshitate, frmJitsumuMeibo, frmJitsumuSyunin, frmGijutsuShokuinIchiran, frmKanriJukoMeibo, frmGijutsushaKeireki, frmGmeiboKakunin, frmShokaiIchiran) ==


-- == permit papers (frmKyokaKakuninShomei, frmKyokaShomeiHyogo, frmShomeiNegaiHyogo, frmKyokaShomeiNagasaki/Nara/Tokyo, 表紙, frmEtsurantaisyogai) ==


-- == 略歴書, 確認票, 役員等氏名一覧表, 訂正届 (frmSenninRyakureki, frmShiyoninRyakureki, frmSonotaShokuinKakuninHyo, frmYakuNameIchiran, frmTeiseiTodokede_Garvitra) ==


-- == checklist, 兼業, 経審, 変更届 and other covers (frmCheckListSizuoka, frmKengyoSeiriList, frmKeishinTeishutsuhyo, frmKeishinChosho, frmKeishinHyoshiOsaka, frmKessanHenkoOsaka, frmKeiriKakunin, frmHenkoTeisei, frmHenkoTodoke*, frmBetsutojiHyoshi) ==


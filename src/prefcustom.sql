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

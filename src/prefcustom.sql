-- Schema of prefcustom.dat (the papers' database), run by the main-system stand-in and the tests on an
-- empty SQLite file. Types: INTEGER (ids, 0/1/2 flags, counts), REAL (DataFileID and other Double
-- values), TEXT (text that may be empty, memo text), DATETIME (dates: read back as Date, Field.Type adDate).
-- Common key columns as each table uses them: ID INTEGER, disabled INTEGER, CustomerID INTEGER,
-- DataFileID REAL, DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT, vno INTEGER,
-- page INTEGER, RecordUpdate DATETIME, InetCheckDate DATETIME.
-- One CREATE TABLE a table, ending with ";", grouped by the forms that use it.

-- == core: applicant screen (frmInputShinseisha) ==
CREATE TABLE t99_PRINT_CUSTOMERDATA (ID INTEGER, disabled INTEGER, CustomerID INTEGER, DataFileID REAL,
  DataFileIDStr TEXT, DataFileID_KY REAL, DataFileIDStr_KY TEXT, ChkKihonRendo INTEGER, ChkChRendo INTEGER,
  addr1 TEXT, addrKana1 TEXT, CorpName0 TEXT, CorpNameKana0 TEXT, Post0 TEXT, ApfName0 TEXT, ApfNameKana0 TEXT,
  ZipCode1 TEXT, ZipCode2 TEXT, Tel1 TEXT, Tel2 TEXT, Tel3 TEXT, Fax1 TEXT, Fax2 TEXT, Fax3 TEXT,
  PmtCheck0 INTEGER, PmtCheck1 INTEGER, PmtYear TEXT, PmtNo TEXT, TAddress TEXT, City TEXT, HoKoType INTEGER,
  KengyoNaiyo TEXT, CorpNum1 TEXT, CorpNum2 TEXT, CorpNum3 TEXT, DaijinChiji INTEGER, MandGCode TEXT,
  PmtDate DATETIME, ChPost TEXT, ChName TEXT, ChTel1 TEXT, ChTel2 TEXT, ChTel3 TEXT, ChFax1 TEXT, ChFax2 TEXT,
  ChFax3 TEXT, ChOffice TEXT, ChAddress TEXT, ChBrought TEXT, RecordUpdate DATETIME, InetCheckDate DATETIME);

-- ZipCode.dat in the program's folder (mdlPrefFunction: zip code to address, address to city)
CREATE TABLE tZipCode (ID INTEGER, ZipCode TEXT, Prefecture TEXT, City TEXT, Street TEXT);


-- == machinery and ISO (frmKikaiIchiran, frmKikaiShashin, frmISOIchiran) ==


-- == 物品納入/業務委託経歴書, 工事進行基準, 念書 (frmBuppinGyomuKeireki, frmShinkoTekiyo, frmNensyo) ==


-- == 確認資料の送付 (frmKakuninSofu, frmKakuninSofuH25, frmKakuninSofuH26) ==


-- == staff and engineers (frmJitsumuMoshitate, frmJitsumuMeibo, frmJitsumuSyunin, frmGijutsuShokuinIchiran, frmKanriJukoMeibo, frmGijutsushaKeireki, frmGmeiboKakunin, frmShokaiIchiran) ==


-- == permit papers (frmKyokaKakuninShomei, frmKyokaShomeiHyogo, frmShomeiNegaiHyogo, frmKyokaShomeiNagasaki/Nara/Tokyo, 表紙, frmEtsurantaisyogai) ==


-- == 略歴書, 確認票, 役員等氏名一覧表, 訂正届 (frmSenninRyakureki, frmShiyoninRyakureki, frmSonotaShokuinKakuninHyo, frmYakuNameIchiran, frmTeiseiTodokede_Garvitra) ==


-- == checklist, 兼業, 経審, 変更届 and other covers (frmCheckListSizuoka, frmKengyoSeiriList, frmKeishinTeishutsuhyo, frmKeishinChosho, frmKeishinHyoshiOsaka, frmKessanHenkoOsaka, frmKeiriKakunin, frmHenkoTeisei, frmHenkoTodoke*, frmBetsutojiHyoshi) ==


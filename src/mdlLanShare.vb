' Provides cross-process locks for four shared databases by holding a lock file open with other
' writers denied. Each Lock function builds its path from gstrDataPath, opens the file in binary
' write mode with OpenShare.LockWrite, and stores the file number in its own module field. While
' another process holds that file open, the open fails and the function returns 0. Each lock is
' released by its matching UnLock, which closes the file number and resets the field to 0, the
' 'not held' marker every function checks.
Option Explicit On
Option Strict On

'Public MDB関連ガイド（ｱｸｾｽ編）」WAES920606-M0013を一部参考としました。

Module mdlLanShare

	''' <summary>
	''' This is the folder prefix for every lock file. It is concatenated directly, so it needs a
	''' trailing backslash: 'C:\Data' would produce 'C:\Datacustomer.lck'. AddPathBackslash gives
	''' the required form.
	''' </summary>
	Public gstrDataPath As String

    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Long)

	'Error Define
	Const ERROR_NO_UNABLE_WRITE_FILE As Long = 70


	''' <summary>
	''' Each field holds the open file number for one lock file, or 0 when that lock is not held.
	''' The Integer from FreeFile is stored here and converted back with CInt on close.
	''' </summary>
	Private mlngLockFileNumCustomerMDB As Long		'ロックファイル番号
	Private mlngLockFileNumPrefCustomMDB As Long		'ロックファイル番号
	Private mlngLockFileNumMasterMDB As Long			'ロックファイル番号
	Private mlngLockFileNumZipCodeMDB As Long		'ロックファイル番号

	'ロックファイル名定義
	Public Const FILE_CUSTOMERDB_LOCK As String = "customer.lck"
	Public Const FILE_PREFCUSTOMDB_LOCK As String = "prefcustom.lck"
	Public Const FILE_MASTER_LOCK As String = "Master.lck"
	Public Const FILE_ZIPCODE_LOCK As String = "ZipCode.lck"

	''デフォルトのウエイト時間：100ミリ秒
	Const RETRY_WAIT_TIME As Long = 100
	''デフォルトのリトライ最大数：０
	Const RETRY_MAX_COUNT As Long = 0

	''*********************************************************************************
	''
	''		機能		:	顧客データベースロック開始
	''		戻り値		:	ロックファイル番号（失敗：0）
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function LockCustomerMDB() As Long

		On Error GoTo ErrHandler

		Dim strLockFile As String
		Dim lngFileNum As Integer
		Dim bolFileOpendFlg As Boolean	'ファイルオープン状況
		Dim lngLoopCount As Long		'ループカウント（リトライ回数）

		'既にロックが掛かっている場合は解除スル。
		If (mlngLockFileNumCustomerMDB > 0) Then
			UnLockCustomerMDB()
		End If

		strLockFile = gstrDataPath & FILE_CUSTOMERDB_LOCK
		lngLoopCount = 0

		''ロックファイル開催
		''バイナリーＩ/Ｏでオープンライトロック
		lngFileNum = FreeFile
		' With LockWrite, any other open of this file for writing fails while this handle is open.
		' That failure jumps to ErrHandler and becomes the 0 return.
		FileOpen(lngFileNum, strLockFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
		' The flag is set only after a successful open, so the handler closes the file only when
		' this call opened it.
		bolFileOpendFlg = True

		FilePut((lngFileNum), "", 1)
		mlngLockFileNumCustomerMDB = lngFileNum

		' Returning here keeps success from falling into the handler below, which would close the
		' file and clear the field.
		Return (lngFileNum)

ErrHandler:
		If bolFileOpendFlg Then
			FileClose(lngFileNum)
		End If

		Err.Clear()

		' Clearing the field on failure keeps the 0 'not held' marker consistent with the 0
		' return.
		mlngLockFileNumCustomerMDB = 0
		Return 0
	End Function

	''*********************************************************************************
	''
	''		機能		:	顧客データベースロック解除
	''		戻り値		:	True/False
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function UnLockCustomerMDB() As Boolean

		On Error GoTo ErrHandler

		''ファイルクロース
		If mlngLockFileNumCustomerMDB > 0 Then
			FileClose(CInt(mlngLockFileNumCustomerMDB))
			mlngLockFileNumCustomerMDB = 0
			Return True
		End If

		Exit Function

	ErrHandler:
		Err.Clear()

	End Function

	''*********************************************************************************
	''
	''		機能		:	顧客データベース個別物件ネットワークロック開始
	''		戻り値		:	ロックファイル番号（失敗：0）
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function LockPrefCustomMDB() As Long

		On Error GoTo ErrHandler

		Dim strLockFile As String

		Dim lngFileNum As Integer
		Dim bolFileOpendFlg As Boolean	'ファイルオープン状況
		Dim lngLoopCount As Long		'ループカウント（リトライ回数）

		'既にロックが掛かっている場合は解除スル。
		If (mlngLockFileNumPrefCustomMDB > 0) Then
			UnLockPrefCustomMDB()
		End If

		' This follows the same sequence as LockCustomerMDB, using prefcustom.lck and its own
		' field.
		strLockFile = gstrDataPath & FILE_PREFCUSTOMDB_LOCK
		lngLoopCount = 0

		''ロックファイル開催
		''バイナリーＩ/Ｏでオープンライトロック
		lngFileNum = FreeFile
		FileOpen(lngFileNum, strLockFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
		bolFileOpendFlg = True

		FilePut((lngFileNum), "", 1)
		mlngLockFileNumPrefCustomMDB = lngFileNum

		Return (lngFileNum)
ErrHandler:
		If bolFileOpendFlg Then
			FileClose(lngFileNum)
		End If

		Err.Clear()

		mlngLockFileNumPrefCustomMDB = 0
		Return 0
	End Function

	''*********************************************************************************
	''
	''		機能		:	顧客データベース個別物件ネットワークロック解除
	''		戻り値		:	True/False
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function UnLockPrefCustomMDB() As Boolean

		On Error GoTo ErrHandler

		''ファイルクロース
		If mlngLockFileNumPrefCustomMDB > 0 Then
			FileClose(CInt(mlngLockFileNumPrefCustomMDB))
			mlngLockFileNumPrefCustomMDB = 0
			Return True
		End If

		Exit Function

ErrHandler:

		Err.Clear()
	End Function


	''*********************************************************************************
	''
	''		機能		:	マスタータベースロック開始
	''		戻り値		:	ロックファイル番号（失敗：0）
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function LockMasterMDB() As Long

		On Error GoTo ErrHandler

		Dim strLockFile As String

		Dim lngFileNum As Integer
		Dim bolFileOpendFlg As Boolean	'ファイルオープン状況
		Dim lngLoopCount As Long		'ループカウント（リトライ回数）

		'既にロックが掛かっている場合は解除スル。
		If (mlngLockFileNumMasterMDB > 0) Then
			UnLockMasterMDB()
		End If

		' This follows the same sequence as LockCustomerMDB, using Master.lck.
		strLockFile = gstrDataPath & FILE_MASTER_LOCK
		lngLoopCount = 0

		''ロックファイル開催
		''バイナリーＩ/Ｏでオープンライトロック
		lngFileNum = FreeFile
		FileOpen(lngFileNum, strLockFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
		bolFileOpendFlg = True

		FilePut((lngFileNum), "", 1)
		mlngLockFileNumMasterMDB = lngFileNum

		Return (lngFileNum)
ErrHandler:
		If bolFileOpendFlg Then
			FileClose(lngFileNum)
		End If

		Err.Clear()

		mlngLockFileNumMasterMDB = 0
		Return 0
	End Function

	''*********************************************************************************
	''
	''		機能		:	マスターデータベースロック解除
	''		戻り値		:	True/False
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function UnLockMasterMDB() As Boolean

		On Error GoTo ErrHandler

		''ファイルクロース
		If mlngLockFileNumMasterMDB > 0 Then
			FileClose(CInt(mlngLockFileNumMasterMDB))
			mlngLockFileNumMasterMDB = 0
			Return True
		End If

		Exit Function

ErrHandler:

		Err.Clear()
	End Function

	''*********************************************************************************
	''
	''		機能		:	郵便番号データベースロック開始
	''		戻り値		:	ロックファイル番号（失敗：0）
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function LockZipCodeMDB() As Long

		On Error GoTo ErrHandler

		Dim strLockFile As String


		Dim lngFileNum As Integer
		Dim bolFileOpendFlg As Boolean	'ファイルオープン状況
		Dim lngLoopCount As Long		'ループカウント（リトライ回数）

		'既にロックが掛かっている場合は解除スル。
		If (mlngLockFileNumZipCodeMDB > 0) Then
			UnLockZipCodeMDB()
		End If

		' This follows the same sequence as LockCustomerMDB, using ZipCode.lck.
		strLockFile = gstrDataPath & FILE_ZIPCODE_LOCK
		lngLoopCount = 0

		''ロックファイル開催
		''バイナリーＩ/Ｏでオープンライトロック
		lngFileNum = FreeFile
		FileOpen(lngFileNum, strLockFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
		bolFileOpendFlg = True

		FilePut((lngFileNum), "", 1)
		mlngLockFileNumZipCodeMDB = lngFileNum

		Return (lngFileNum)
ErrHandler:
		If bolFileOpendFlg Then
			FileClose(lngFileNum)
		End If

		Err.Clear()

		mlngLockFileNumZipCodeMDB = 0
		Return 0
	End Function

	''*********************************************************************************
	''
	''		機能		:	郵便番号データベースロック解除
	''		戻り値		:	True/False
	''		備考		:	なし
	''
	''*********************************************************************************
	Public Function UnLockZipCodeMDB() As Boolean

		On Error GoTo ErrHandler

		''ファイルクロース
		If mlngLockFileNumZipCodeMDB > 0 Then
			FileClose(CInt(mlngLockFileNumZipCodeMDB))
			mlngLockFileNumZipCodeMDB = 0
			Return True
		End If

		Exit Function

ErrHandler:

		Err.Clear()
	End Function


End Module

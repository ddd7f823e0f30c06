''' <summary>
''' Checks the header of settlement-period (.wks) and permit (.wky) files, and loads a work data
''' file into shared module-level records. Each check copies the file to a randomly named file under
''' the user's application data folder and reads the FileinfRec header from that copy. It compares
''' the first six characters of the application name and the major/minor version, maps a known
''' version to an enum value (0 when unrecognised), shows a message unless suppressed, then deletes
''' the copy. LoadVB6File runs both checks in turn. LoadVB6WorkFile reads a fixed sequence of
''' records whose FileGet order must match the file layout, and uses CountFitsInFile to guard every
''' count-sized array.
''' </summary>
Module mdlVB6FileLoad
    ' *********************************************************************************************
    '   機能     : 旧システムの決算期ファイル、許可データファイル、作業データファイル読み込み
    ' 
    '   返り値   : 
    '
    '   機能説明 : 
    '
    '   備考     : CheckDataFileKessan,CheckDataFileKyokaはmodFDにありましたが
    '            : エラー時の戻りを整理して、ここに移動しました。
    ' *********************************************************************************************

    '決算データファイル拡張子
    Private Const FILE_EXT_KESSANDATA = ".wks"

    '許可データファイル拡張子
    Private Const FILE_EXT_KYOKADATA = ".wky"

    'Wisdom 決算期データファイル(.wks)ヘッダー情報
    Public Const conDtFileAppName As String = "Wisdom"
    '決算期データファイル(.wks)メジャー／マイナー番号定義(Major Ver.Minor Ver.)
    Private Const conDtFileMajorKessan As Integer = 1
    ''' <summary>
    ''' Minor numbers 0 to 5 under major 1 map to KessanFileVersion values 1 to 6 in
    ''' CheckDataFileKessan. Any higher minor is reported as a file from a newer system.
    ''' </summary>
    Private Const conDtFileMinorKessan As Integer = 0
    Private Const conDtFileMinorKessan_1 As Integer = 1
    Private Const conDtFileMinorKessan_2 As Integer = 2
    Private Const conDtFileMinorKessan_3 As Integer = 3
    Private Const conDtFileMinorKessan_4 As Integer = 4
    Private Const conDtFileMinorKessan_5 As Integer = 5

    '許可データファイル(.wky)ヘッダー情報
    Private Const conDtFileMajorKyoka As Integer = 1
    Private Const conDtFileMinorKyoka As Integer = 0
    Private Const conDtFileMinorKyoka_1 As Integer = 1
    Private Const conDtFileMinorKyoka_2 As Integer = 2

    '決算データファイルのFileinfRecord.appVer取得
    Private Enum KessanFileVersion
        VerCancel = -1          'ファイル選択キャンセル
        ''' <summary>
        ''' Zero matches retval's starting value in the check functions, so a result of 0 means no
        ''' version was recognised.
        ''' </summary>
        VerError = 0            '不明なファイル。またはエラー
        Ver2009 = 1             'Wisdom2009用決算期(1.00)
        Ver2009_1 = 2           'Wisdom2009用決算期(1.01)
        Ver2009_2 = 3           'Wisdom2009用決算期(1.02)
        Ver2009_3 = 4           'Wisdom2009用決算期(1.03)
        '2010.06.03SN1START
        'Wisdom2010用決算期(1.04)
        Ver2010 = 5              'Wisdom2010用決算期(1.04)
        Ver2010_1 = 6            'Wisdom2010用決算期(1.05)※今はここで
        '2010.06.03SN1END
    End Enum

    '許可データファイルのFileinfRecord.appVer取得
    Private Enum KyokaFileVersion
        VerCancel = -1    'ファイル選択キャンセル
        ''' <summary>
        ''' VerErr is implicitly 0 because it follows -1, which makes Ver2009 through Ver2009_2
        ''' equal to 1 through 3.
        ''' </summary>
        VerErr
        Ver2009           'Wisdom2009用許可ファイル(1.00)
        Ver2009_1         'Wisdom2009用許可ファイル(1.01)
        Ver2009_2         'Wisdom2009用許可ファイル(1.02)
    End Enum

    '旧システムの決算期ファイル、許可データファイル、作業データファイル読み込み
    ' 使用条件は
    'Lvl.3 3.0用決算期、許可データファイルVer
    'Lvl.3 2.8用決算期、許可データファイルVer
    'Lvl.3 2.6用決算期ファイルVer
    ' Wisdom 2000用決算期、許可データファイルVer
    ' PASOLRO １と２１用の場合です
    Private Const MSG_OLDFILE As String = "このファイルは、以前の古いシステムで作成されています。" & _
                                                  "現在のシステムではこのファイルを読み込むことはできません。"
    ''' <summary>
    ''' Used both for a major version other than 1 and for a minor number above the highest known
    ''' one.
    ''' </summary>
    Private Const MSG_NEWFILE As String = "このファイルは、現在使用しているシステムより新しいシステムで作成されています。" & _
                                                  "読み込むには最新システムにアップデートする必要があります。"
    Private Const MSG_UnknownFile As String = "このファイルは、ファイルバージョンが不明なため読み込めません。"
    ''' <summary>
    ''' Returns 1 to 6 for a recognised major-1 header and 0 otherwise; for example, major 1 with
    ''' minor 4 returns Ver2010 (5). Failures are reported by message box rather than by exception.
    ''' </summary>
    Private Function CheckDataFileKessan(ByVal F_Name As String, Optional ByVal bNoErrorMessage As Boolean = False) As Integer
        ' *********************************************************************************************
        '   機能     : 決算期ファイルのアプリケーション、ファイルバージョンをチェック
        ' 
        '   返り値   : 
        '
        '   機能説明 : 決算期ファイル情報を返す
        '
        '   備考     : 
        ' *********************************************************************************************

        Dim FLE As Integer
        Dim TmpFile As String = ""
        Dim strMSG As String = ""
        Dim retval As Integer = 0
        Try
            ' The last four characters are compared case-insensitively, so "A.WKS" passes; a name
            ' shorter than four characters cannot match.
            If StrComp(Right(F_Name, 4), FILE_EXT_KESSANDATA, CompareMethod.Text) <> 0 Then
                strMSG = "'" & F_Name & "' は決算期データファイルではありません。　"
                Exit Try
            End If
            If IO.File.Exists(F_Name) = False Then
                strMSG = F_Name & "が見つかりません。"
                Exit Try
            End If

            'FirstDataからコピー
            TmpFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            ' The header is read from a randomly named copy, so F_Name itself is opened only by
            ' FileCopy.
            TmpFile = AddPathBackslash(TmpFile) & IO.Path.GetRandomFileName()
            If IO.File.Exists(TmpFile) = True Then
                Kill(TmpFile)
            End If
            FileCopy(F_Name, TmpFile)
            ' If the copy's length differs from the source, the copy is made once more and is not
            ' compared again.
            If FileLen(F_Name) <> FileLen(TmpFile) Then
                Kill(TmpFile)
                FileCopy(F_Name, TmpFile)
            End If
            'ファイルヘッダー・バージョン取得
            FLE = FreeFile()
            ' Binary mode with FileGet on a structure reads exactly the structure's laid-out size
            ' from the start of the copy.
            FileOpen(FLE, TmpFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.Shared, -1)
            FileGet(FLE, FileinfRec)
            FileClose(FLE)
            'アプリケーション名 (和暦・西暦を区別する場合は先頭6文字まで有効)
            Dim uAppName As String
            ' Only the first six characters are compared with the expected application name,
            ' case-insensitively, so any suffix after them is ignored.
            uAppName = Left(FileinfRec.AppName, 6)
            If StrComp(uAppName, conDtFileAppName, CompareMethod.Text) <> 0 Then
                strMSG = "'" & F_Name & "' は決算期データファイルではありません。"
                Exit Try
            End If
            Select Case FileinfRec.fmajor
                Case conDtFileMajorKessan
                    If FileinfRec.fminor = conDtFileMinorKessan Then
                        retval = KessanFileVersion.Ver2009
                        Exit Try
                    ElseIf FileinfRec.fminor = conDtFileMinorKessan_1 Then
                        retval = KessanFileVersion.Ver2009_1
                        Exit Try
                    ElseIf FileinfRec.fminor = conDtFileMinorKessan_2 Then
                        retval = KessanFileVersion.Ver2009_2
                        Exit Try
                    ElseIf FileinfRec.fminor = conDtFileMinorKessan_3 Then
                        retval = KessanFileVersion.Ver2009_3
                        Exit Try
                        '2010.06.03SN1START
                        'Wisdom2010用決算期(1.04)
                    ElseIf FileinfRec.fminor = conDtFileMinorKessan_4 Then
                        retval = KessanFileVersion.Ver2010
                        Exit Try
                    ElseIf FileinfRec.fminor = conDtFileMinorKessan_5 Then
                        'Wisdom2010用決算期(1.05)※今はここで
                        retval = KessanFileVersion.Ver2010_1
                        Exit Try
                        '2010.06.03SN1END
                    Else
                        strMSG = MSG_NEWFILE
                        Exit Try
                    End If
                Case Else
                    strMSG = MSG_NEWFILE
                    Exit Try
            End Select
        Catch ex As Exception
            ' FLE stays 0 until FreeFile runs, so an exception raised before the open skips
            ' FileClose.
            If FLE > 0 Then
                FileClose(FLE)
            End If
            ' An exception replaces any message set earlier with this read-failure text.
            strMSG = "'" & F_Name & "' の読み込みに失敗しました。　"
        End Try
        ' A message appears only when no version was recognised, a message was set, and the caller
        ' did not pass bNoErrorMessage.
        If retval = 0 Then
            If Len(strMSG) > 0 And bNoErrorMessage = False Then
                MsgBox(strMSG, MsgBoxStyle.Exclamation, "エラー")
            End If
        End If
        ' Runs after both success and failure; when the method exits before the copy is made,
        ' TmpFile is still empty and the Exists test is False.
        If IO.File.Exists(TmpFile) = True Then
            Kill(TmpFile)
        End If
        Return retval
    End Function
    ''' <summary>
    ''' Follows the same steps as CheckDataFileKessan but requires the .wky extension, and maps
    ''' minor 0 to 2 under major 1 to the values 1 to 3.
    ''' </summary>
    Private Function CheckDataFileKyoka(ByVal F_Name As String, Optional ByVal bNoErrorMessage As Boolean = False) As Integer
        ' *********************************************************************************************
        '   機能     : 許可データファイルのアプリケーション、ファイルバージョンをチェック
        ' 
        '   返り値   : 
        '
        '   機能説明 : 
        '
        '   備考     : 
        ' *********************************************************************************************
        Dim FLE As Integer
        Dim TmpFile As String = ""
        Dim strMSG As String = ""
        Dim retval As Integer = 0
        Try
            If StrComp(Right(F_Name, 4), FILE_EXT_KYOKADATA, CompareMethod.Text) <> 0 Then
                strMSG = "'" & F_Name & "' は許可データファイルではありません。　"
                Exit Try
            End If
            If IO.File.Exists(F_Name) = False Then
                strMSG = F_Name & "が見つかりません。"
                Exit Try
            End If
            'FirstDataからコピー
            TmpFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            TmpFile = AddPathBackslash(TmpFile) & IO.Path.GetRandomFileName()
            If IO.File.Exists(TmpFile) = True Then
                Kill(TmpFile)
            End If
            FileCopy(F_Name, TmpFile)
            If FileLen(F_Name) <> FileLen(TmpFile) Then
                Kill(TmpFile)
                FileCopy(F_Name, TmpFile)
            End If
            'ファイルヘッダー・バージョン取得
            FLE = FreeFile()
            FileOpen(FLE, TmpFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.Shared, -1)
            FileGet(FLE, FileinfRec)
            FileClose(FLE)
            'アプリケーション名 (和暦・西暦を区別する場合は先頭6文字まで有効)
            Dim uAppName As String
            uAppName = Left(FileinfRec.AppName, 6)
            If StrComp(uAppName, conDtFileAppName, CompareMethod.Text) <> 0 Then
                strMSG = "'" & F_Name & "' は許可データファイルではありません。"
                Exit Try
            End If
            Select Case FileinfRec.fmajor
                Case conDtFileMajorKyoka
                    If FileinfRec.fminor = conDtFileMinorKyoka Then
                        retval = KyokaFileVersion.Ver2009
                        Exit Try
                    ElseIf FileinfRec.fminor = conDtFileMinorKyoka_1 Then
                        retval = KyokaFileVersion.Ver2009_1
                        Exit Try
                    ElseIf FileinfRec.fminor = conDtFileMinorKyoka_2 Then
                        retval = KyokaFileVersion.Ver2009_2
                        Exit Try
                    Else
                        strMSG = MSG_NEWFILE
                        Exit Try
                    End If
                Case Else
                    strMSG = MSG_NEWFILE
                    Exit Try
            End Select
        Catch ex As Exception
            If FLE > 0 Then
                FileClose(FLE)
            End If
            strMSG = "'" & F_Name & "' の読み込みに失敗しました。　"
        End Try
        If retval = 0 Then
            If Len(strMSG) > 0 And bNoErrorMessage = False Then
                MsgBox(strMSG, MsgBoxStyle.Exclamation, "エラー")
            End If
        End If
        If IO.File.Exists(TmpFile) = True Then
            Kill(TmpFile)
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Each check runs in its own Try block, so a failure with the first file does not stop the
    ''' second. The check functions return 0 instead of throwing, so loadresult becomes True for any
    ''' existing file, and the check's own message box reports a bad header.
    ''' </summary>
    Public Sub LoadVB6File(ByVal sKessanFile As String, ByVal sKyokaFile As String)
        ' *********************************************************************************************
        '   機能     : 旧システムの決算期ファイル、許可データファイル、テスト用
        ' 
        '   返り値   : 
        '
        '   機能説明 : 
        '
        '   備考     : CheckDataFileKessan,CheckDataFileKyokaはmodFDにありましたが
        '               エラー時の戻りを整理して、ここに移動しました。
        ' *********************************************************************************************
        Dim loadresult As Boolean
        ' Holds the Integer result of a check and is compared against the enum values, so
        ' Ver2010_1 matches 6 and the permit Ver2009_2 matches 3.
        Dim chkresult As Long
        Try
            If IO.File.Exists(sKessanFile) = False Then
                loadresult = False
                Exit Try
            End If
            'ここのモジュールに移行しました。
            chkresult = CheckDataFileKessan(sKessanFile)
            Select Case chkresult
                Case KessanFileVersion.Ver2010_1
                    MsgBox("正解")
                    'Wisdom2010用決算期(1.05)※今はここで
                Case Else
            End Select
            ' Reached for every returned version, including 0, because only a missing file or an
            ' exception sets loadresult to False.
            loadresult = True
        Catch ex As Exception
            loadresult = False
        End Try
        If loadresult = False Then
            MsgBox("決算期ファイルの読み込みに失敗しました。　　", MsgBoxStyle.Exclamation, "決算期ファイル読み込み")
        End If

        Try
            If IO.File.Exists(sKyokaFile) = False Then
                loadresult = False
                Exit Try
            End If
            'ここのモジュールに移行しました。
            chkresult = CheckDataFileKyoka(sKyokaFile)
            Select Case chkresult
                Case KyokaFileVersion.Ver2009_2
                    MsgBox("正解")
                Case Else

            End Select
            loadresult = True
        Catch ex As Exception
            loadresult = False
        End Try
        If loadresult = False Then
            MsgBox("許可ファイルの読み込みに失敗しました。　　", MsgBoxStyle.Exclamation, "許可ファイル読み込み")
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when every record below has been read. A failure partway leaves the
    ''' globals read so far overwritten.
    ''' </summary>
    Public Function LoadVB6WorkFile(ByVal sFile As String) As Boolean
        ' *********************************************************************************************
        '   機能     : 作業データファイルの読み込み
        ' 
        '   返り値   : 
        '
        '   機能説明 : 
        '
        '   備考     : 
        ' *********************************************************************************************

        Try
            ' Resets the basic record before anything is read, so a missing file still leaves it
            ' initialised.
            KihonWisRec2004.Initialize()
            If IO.File.Exists(sFile) = False Then
                LoadVB6WorkFile = False
                Exit Try
            End If

            ' Record length -1 is the default, and in Binary mode positions advance by the size of
            ' each item read.
            Dim FLE As Integer = FreeFile()
            FileOpen(FLE, sFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.Shared, -1)

            'ファイル情報
            FileGet(FLE, FileinfRec)

            '基本ファイル情報
            FileGet(FLE, KihonWisRec2004_Temp)
            ' Read into a temporary record first and then assigned. Each following FileGet
            ' continues from the current position, so the call order must match the file's layout
            ' exactly.
            KihonWisRec2004 = KihonWisRec2004_Temp
            FileGet(FLE, KessanDate)
            FileGet(FLE, KihonWisRec2004AddTouki)
            FileGet(FLE, PermitDate)
            FileGet(FLE, KihonWisRec2004Add_Temp)
            KihonWisRec2004Add = KihonWisRec2004Add_Temp
            FileGet(FLE, KihonOtherRec)

            '一般営業所マスタ
            FileGet(FLE, mdlKihon.MstEigyoNum)
            ' The count comes from the file itself, so it is checked against the remaining bytes
            ' before ReDim. A corrupt, very large count then fails the load instead of allocating
            ' a huge array.
            If Not CountFitsInFile(FLE, mdlKihon.MstEigyoNum) Then
                LoadVB6WorkFile = False
                Exit Try
            End If
            ' A count of 0 gives an empty array (upper bound -1), and the loop below does not run.
            ReDim mdlKihon.MstEigyoRec(mdlKihon.MstEigyoNum - 1)
            For i As Integer = 0 To mdlKihon.MstEigyoNum - 1
                FileGet(FLE, mdlKihon.MstEigyoRec_Tmp)
                mdlKihon.MstEigyoRec(i) = mdlKihon.MstEigyoRec_Tmp
            Next

            '社員番号マスタ
            FileGet(FLE, mdlShokuin.ShokuinNum)
            If Not CountFitsInFile(FLE, mdlShokuin.ShokuinNum) Then
                LoadVB6WorkFile = False
                Exit Try
            End If
            ReDim mdlShokuin.ShokuinRec(mdlShokuin.ShokuinNum - 1)
            For i As Integer = 0 To mdlShokuin.ShokuinNum - 1
                FileGet(FLE, mdlShokuin.ShokuinRec_Temp)
                mdlShokuin.ShokuinRec(i) = mdlShokuin.ShokuinRec_Temp
            Next

            '分析データ
            FileGet(FLE, mdlVB6DtType.Bun_Temp)
            ' Only element 0 of Bun is filled from the file.
            Bun(0) = mdlVB6DtType.Bun_Temp
            '照会・申請用：項目データ
            FileGet(FLE, mdlVB6DtType.ss_Temp)
            mdlVB6DtType.ss(0) = mdlVB6DtType.ss_Temp

            '一般加工行列データ（項目名のみとかは無い前提、そうでないとファイルに反映されない）
            FileGet(FLE, Meibo_Maxpage(0))
            ' The page count must be non-negative, and 30 bytes per page must still fit; for
            ' example, 4 pages need at least 120 remaining bytes, matching the 30 by 4 row array.
            If Meibo_Maxpage(0) < 0 OrElse Not CountFitsInFile(FLE, 30L * Meibo_Maxpage(0)) Then
                LoadVB6WorkFile = False
                Exit Try
            End If
            ReDim GMeiboRec_RowData(0).Row(29, Meibo_Maxpage(0) - 1)

            '一般加工行列データ2
            Dim tempArray(,) As GIJYUTUMEIBO_ROW_RECORD_G7 = New GIJYUTUMEIBO_ROW_RECORD_G7(29, Meibo_Maxpage(0) - 1) {}
            ' With ArrayIsDynamic set to False, FileGet reads no dimension descriptor. It fills
            ' the preallocated 30 by pages array element by element, so its shape must match what
            ' was written.
            FileGet(FLE, tempArray, , False)
            GMeiboRec_RowData(0).Row = tempArray

            '許可項目データ
            FileGet(FLE, Kyo_Rec)

            '元号データ(決算)
            FileGet(FLE, Gengo_Ks)

            '更新状態
            Dim tempArray2 As Integer() = New Integer(20) {}
            ' New Integer(20) gives 21 elements, read as a fixed array with no descriptor.
            FileGet(FLE, tempArray2, , False)
            PrefCustomFlags = tempArray2
            LoadVB6WorkFile = True
        Catch ex As Exception
            LoadVB6WorkFile = False
        End Try

        ' FileClose with no arguments closes every file opened with FileOpen, including this one,
        ' and runs on both success and failure.
        FileClose()
    End Function

    'レコード件数がファイルの残りバイト数に収まるか確認
    Private Function CountFitsInFile(ByVal FLE As Integer, ByVal nCount As Long) As Boolean
        ' Seek gives the 1-based position of the next byte, so LOF minus Seek plus 1 is the number
        ' of unread bytes. For example, LOF 1000 and Seek 991 leave 10 bytes, so a count of 10
        ' passes, 11 fails, and any negative count fails.
        Return nCount >= 0 AndAlso nCount <= LOF(FLE) - Seek(FLE) + 1
    End Function
End Module

' Imports construction records into the list grid dgvKojiIchiranData for a period the user enters,
' checks whether the grid already holds data, tests whether a record's start and end dates overlap
' that period, sets up the key columns of a row comparer, and saves the form's data. LoadKojiRec
' shows the period dialog, copies and removes the grid rows, and filters the KojiRec entries
' through CheckInPeriod. For each row it writes, it copies the NO and NENDO values from a saved
' row with the same normalized name. It puts the saved rows back when nothing is imported or an
' exception occurs. Every grid loop stops at Rows.Count - 2, so the grid's last row is never
' saved, scanned or removed.
Option Explicit On
Option Strict On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmShinkoTekiyo
    Inherits System.Windows.Forms.Form

    '工事経歴書より読み込み
    Private Sub LoadKojiRec()
        Dim i As Integer
        Dim j As Integer
        Dim sKey As String
        Dim InputFlag As Boolean
        ' Cloned rows holding the grid's values from before the import. They are searched to carry
        ' values over and are re-added when nothing is imported. A matched entry has its key cells
        ' blanked.
        Dim KojiKeireiRec() As DataGridViewRow
        Dim iCount As Integer
        Dim i_msg As System.Windows.Forms.DialogResult

        Dim sFromDate As String
        Dim sToDate As String

        Dim sWork1 As String
        Dim sWork2 As String

        Dim k As Integer
        Dim iIndex As Integer
        ' A plain copy of the same values that is not changed after capture. The exception handler
        ' can rebuild the grid from it even after KojiKeireiRec key cells have been blanked.
        Dim KojiBackup(,) As Object = Nothing
        ' Set just before the deletion, so the Catch block rebuilds the grid only when rows may
        ' already be gone.
        Dim bRemoved As Boolean = False


        Try

            'ユーザーに期間入力画面を表示
            sFromDate = ""
            sToDate = ""

            '期間入力画面
            Dim InputPeriodFrm As New frmInputPeriod

            ' Every size and position is scaled by this form's DPI divided by 96. For example, 144
            ' DPI gives 1.5, so a control 200 pixels high becomes 300.
            With InputPeriodFrm
                Dim g As System.Drawing.Graphics = Me.CreateGraphics()

                'DPI設定によって、コントロールのサイズを自動調整 RKC122_20140110
                .Height = CInt(CSng(.Height * (g.DpiY / 96)))
                .Width = CInt(CSng(.Width * (g.DpiX / 96)))

                With .lblAbstractPeriod
                    .Top = CInt(CSng(.Top * (g.DpiY / 96)))

                    '2014.11.26 '文字サイズに応じてラベルの幅を自動調整する（半角スペースの数を変える）
                    If g.DpiX > 96 Then
                        ' Above 96 DPI the label text is replaced with a version padded with more
                        ' spaces, so the two captions line up with the scaled date boxes; at 96
                        ' DPI the design text is kept.
                        .Text = "抽出期間 （自）　　　　　　　　　　　　　　　 （至）"
                    End If

                End With

                With .txtFromDate
                    .Height = CInt(CSng(.Height * (g.DpiY / 96)))
                    .Width = CInt(CSng(.Width * (g.DpiX / 96)))
                    .Top = CInt(CSng(.Top * (g.DpiY / 96)))
                    .Left = CInt(CSng(.Left * (g.DpiX / 96)))
                End With

                With .txtToDate
                    .Height = CInt(CSng(.Height * (g.DpiY / 96)))
                    .Width = CInt(CSng(.Width * (g.DpiX / 96)))
                    .Top = CInt(CSng(.Top * (g.DpiY / 96)))
                    .Left = CInt(CSng(.Left * (g.DpiX / 96)))
                End With

                With .lblInfo
                    .Height = CInt(CSng(.Height * (g.DpiY / 96)))
                    .Width = CInt(CSng(.Width * (g.DpiX / 96)))
                    .Top = CInt(CSng(.Top * (g.DpiY / 96)))
                    .Left = CInt(CSng(.Left * (g.DpiX / 96)))

                    '2014.11.26 '文字サイズに応じてラベルの幅を自動調整する（幅に最大幅を足し、左スタート座標をずらす）
                    If g.DpiX > 96 Then
                        ' Beyond the proportional scaling, the label grows by 10 and moves left by
                        ' 5, so it keeps the same centre.
                        .Width = .Width + 10
                        .Left = .Left - 5
                    End If

                End With

                With .btnOK
                    .Height = CInt(CSng(.Height * (g.DpiY / 96)))
                    .Width = CInt(CSng(.Width * (g.DpiX / 96)))
                    .Top = CInt(CSng(.Top * (g.DpiY / 96)))
                    .Left = CInt(CSng(.Left * (g.DpiX / 96)))
                End With

                With .btnCancel
                    .Height = CInt(CSng(.Height * (g.DpiY / 96)))
                    .Width = CInt(CSng(.Width * (g.DpiX / 96)))
                    .Top = CInt(CSng(.Top * (g.DpiY / 96)))
                    .Left = CInt(CSng(.Left * (g.DpiX / 96)))
                End With

                ' The graphics object is needed only for its DPI values, so it is disposed once
                ' all controls are scaled.
                g.Dispose()

                .ShowInTaskbar = False
                .StartPosition = FormStartPosition.CenterScreen

                .ShowDialog()

                ' ShowDialog is modal, so DialogResult is read after the dialog closes; the dates
                ' are taken only on OK.
                i_msg = .DialogResult

                If i_msg = System.Windows.Forms.DialogResult.OK Then
                    sFromDate = .GetFromDate
                    sToDate = .GetToDate
                End If

                If InputPeriodFrm IsNot Nothing Then
                    .Dispose()
                End If
            End With

            ' Any result other than OK returns here, before the backup and deletion, so the grid
            ' is left untouched.
            If i_msg <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'データグリッドにデータが入っていればバックアップをとる
            With dgvKojiIchiranData
                iIndex = 0

                '2014.11.17
                'データが入っているリストタイトル(2行)はスルー
                ReDim KojiKeireiRec(.Rows.Count - 2)
                ' An upper bound of Rows.Count - 2 sizes both arrays to every row but the last.
                ' With only one row both get zero length, and every loop over them below is
                ' skipped.
                ReDim KojiBackup(.Rows.Count - 2, .Columns.Count - 1)

                '一覧表データを退避
                For i = 0 To .Rows.Count - 2
                    KojiKeireiRec(i) = New DataGridViewRow
                    ' The loop below copies each cell value into both the clone and KojiBackup.
                    KojiKeireiRec(i) = CType(.Rows(i).Clone, DataGridViewRow)
                    For j = 0 To .Columns.Count - 1
                        KojiKeireiRec(i).Cells(j).Value = .Rows(i).Cells(j).Value
                        KojiBackup(i, j) = .Rows(i).Cells(j).Value
                    Next
                Next

                '一覧表データを削除
                bRemoved = True
                For i = 0 To .Rows.Count - 2
                    ' The loop bound is fixed on entry, so RemoveAt(0) runs once per saved row and
                    ' deletes them from the top, leaving only the last row.
                    .Rows.RemoveAt(0)
                Next

                '2014.04.07 工事経歴書を元に一覧表を作成
                '工事進行基準適用工事を工事経歴書から吸い上げる
                iCount = 0
                InputFlag = False
                ' Each of the glngKojiNum records is skipped unless PrintFlag is 1, Daikin3 or
                ' DaikinK3 trims to a number above 0, and CheckInPeriod accepts it. For example,
                ' Daikin3 "0" with DaikinK3 " 500 " passes through the second branch.
                For i = 0 To glngKojiNum - 1
                    '2015.04.03 不要な物件は処理対象としない（工事経歴書に反映しない物件は処理しない）
                    If KojiRec(i).PrintFlag = 1 Then
                        '契約書の契約日連番３または契約書（変更契約）の契約日連番３がある伝票以外は除外する
                        '2014.05.07
                        If Len(Trim(KojiRec(i).Daikin3)) > 0 AndAlso _
                           IsNumeric(Trim(KojiRec(i).Daikin3)) AndAlso _
                           CDec(Trim(KojiRec(i).Daikin3)) > 0 Then
                            '契約書の契約日連番３があれば処理を続行する
                        ElseIf Len(Trim(KojiRec(i).DaikinK3)) > 0 AndAlso _
                               IsNumeric(Trim(KojiRec(i).DaikinK3)) AndAlso _
                               CDec(Trim(KojiRec(i).DaikinK3)) > 0 Then
                            '契約書（変更契約）の契約日連番３があれば処理を続行する
                        Else
                            '次のループへ
                            Continue For
                        End If

                        '進行適用工事に含まれているか確認
                        '契約日で運用してきた改訂版分は登録日で判定される
                        If CheckInPeriod(KojiRec(i), sFromDate, sToDate) Then
                            '共通処理
                            InputFlag = True

                            '一覧表を一行追加
                            If iIndex + iCount = .Rows.Count - 1 Then
                                ' iIndex stays 0, so the target row is iCount. A row is added only
                                ' when the target would be the last row, which makes sure a row
                                ' exists at that index before it is written. For example, after
                                ' removal Rows.Count is 1, so the first match (0 = 0) adds a row.
                                dgvKojiIchiranData.Rows.Add()
                            End If

                            For j = 0 To .Columns.Count - 1

                                ' Each column is matched by Name against CStr of a COLUMN_INDEX
                                ' member. Columns not listed here are filled only from a matching
                                ' saved row below.
                                Select Case .Columns(j).Name
                                    Case CStr(COLUMN_INDEX.NO)

                                        ' NO starts at 1 and is replaced by the saved row's NO
                                        ' when a match is found below.
                                        dgvKojiIchiranData(j, iIndex + iCount).Value = 1

                                    Case CStr(COLUMN_INDEX.GYOUSYU)
                                        '業種
                                        dgvKojiIchiranData(j, iIndex + iCount).Value = GetGyoshuNameShort(KojiRec(i).SyuruiNo)

                                    Case CStr(COLUMN_INDEX.TYUMON)
                                        sWork1 = Trim(KojiRec(i).Tyumon1)
                                        '2015.07.07
                                        sWork1 = Replace(sWork1, vbCrLf, vbCr)
                                        sWork1 = Replace(sWork1, vbCr, vbCrLf)
                                        dgvKojiIchiranData(j, iIndex + iCount).Value = sWork1

                                    Case CStr(COLUMN_INDEX.KOUJI_MEI)
                                        '工事名
                                        sWork1 = Trim(KojiRec(i).KojiName1)
                                        '2015.07.07
                                        sWork1 = Replace(sWork1, vbCrLf, vbCr)
                                        sWork1 = Replace(sWork1, vbCr, vbCrLf)
                                        dgvKojiIchiranData(j, iIndex + iCount).Value = sWork1

                                    Case CStr(COLUMN_INDEX.DAIKIN1)
                                        sWork1 = Trim(KojiRec(i).Daikin1)
                                        ' An amount that is numeric and not negative is stored as
                                        ' Decimal. A negative, non-numeric or blank amount is
                                        ' stored as an empty string. The other three amount
                                        ' columns follow the same rule.
                                        If IsNumeric(sWork1) AndAlso CDec(sWork1) >= 0 Then
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = CDec(sWork1)
                                        Else
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = ""
                                        End If

                                    Case CStr(COLUMN_INDEX.DAIKIN_K1)
                                        sWork1 = Trim(KojiRec(i).DaikinK1)
                                        If IsNumeric(sWork1) AndAlso CDec(sWork1) >= 0 Then
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = CDec(sWork1)
                                        Else
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = ""
                                        End If

                                    Case CStr(COLUMN_INDEX.DAIKIN3)
                                        sWork1 = Trim(KojiRec(i).Daikin3)
                                        If IsNumeric(sWork1) AndAlso CDec(sWork1) >= 0 Then
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = CDec(sWork1)
                                        Else
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = ""
                                        End If

                                    Case CStr(COLUMN_INDEX.DAIKIN_K3)
                                        sWork1 = Trim(KojiRec(i).DaikinK3)
                                        If IsNumeric(sWork1) AndAlso CDec(sWork1) >= 0 Then
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = CDec(sWork1)
                                        Else
                                            dgvKojiIchiranData(j, iIndex + iCount).Value = ""
                                        End If

                                    Case CStr(COLUMN_INDEX.HOUKOKU_YMD)
                                        ' Date1 and Date2 are the same fields that CheckInPeriod
                                        ' treats as the start and end dates.
                                        dgvKojiIchiranData(j, iIndex + iCount).Value = ChangeJpDateYearMonthShort(KojiRec(i).Date1)

                                    Case CStr(COLUMN_INDEX.KARIUKE_YMD)
                                        dgvKojiIchiranData(j, iIndex + iCount).Value = ChangeJpDateYearMonthShort(KojiRec(i).Date2)

                                End Select
                            Next
                            ' The new row's key is compared with each saved row after full-width
                            ' spaces, half-width spaces and CRLF are removed, so "A B" matches
                            ' "AB". The first match supplies its values and then has its key cells
                            ' blanked, so a later record with the same key takes the next matching
                            ' saved row.
                            Select Case PrefCode
                                Case 107

                                    ' For PrefCode 107 the key is the name only, compared with
                                    ' saved cell 2. Saved cells 0, 5, 6, 9 and 10 go by position
                                    ' to NO, NENDO5, NENDO6, NENDO12 and NENDO13.
                                    sKey = CStr(dgvKojiIchiranData(CStr(COLUMN_INDEX.KOUJI_MEI), iIndex + iCount).Value)
                                    sKey = Replace(sKey, "　", " ")
                                    sKey = Replace(sKey, " ", "")
                                    sKey = Replace(sKey, vbCrLf, "")
                                    For k = 0 To KojiKeireiRec.Length - 1
                                        sWork2 = Replace(CStr(KojiKeireiRec(k).Cells(2).Value), "　", " ")
                                        sWork2 = Replace(sWork2, " ", "")
                                        sWork2 = Replace(sWork2, vbCrLf, "")
                                        If sKey = sWork2 Then
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NO), iIndex + iCount).Value = KojiKeireiRec(k).Cells(0).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO5), iIndex + iCount).Value = KojiKeireiRec(k).Cells(5).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO6), iIndex + iCount).Value = KojiKeireiRec(k).Cells(6).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO12), iIndex + iCount).Value = KojiKeireiRec(k).Cells(9).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO13), iIndex + iCount).Value = KojiKeireiRec(k).Cells(10).Value
                                            KojiKeireiRec(k).Cells(2).Value = ""
                                            Exit For
                                        End If
                                    Next

                                Case Else
                                    ' Otherwise the key is TYUMON followed by KOUJI_MEI, compared
                                    ' with saved cells 2 and 3 joined, so a split that differs
                                    ' still matches: "AB"+"C" equals "A"+"BC". Saved cells 0, 6,
                                    ' 7, 8, 9, 12 and 13 go to NO, NENDO1 to NENDO4, NENDO12 and
                                    ' NENDO13.
                                    sKey = CStr(dgvKojiIchiranData(CStr(COLUMN_INDEX.TYUMON), iIndex + iCount).Value) & CStr(dgvKojiIchiranData(CStr(COLUMN_INDEX.KOUJI_MEI), iIndex + iCount).Value)
                                    sKey = Replace(sKey, "　", " ")
                                    sKey = Replace(sKey, " ", "")
                                    sKey = Replace(sKey, vbCrLf, "")
                                    For k = 0 To KojiKeireiRec.Length - 1
                                        sWork2 = Replace(CStr(KojiKeireiRec(k).Cells(2).Value) & CStr(KojiKeireiRec(k).Cells(3).Value), "　", " ")
                                        sWork2 = Replace(sWork2, " ", "")
                                        sWork2 = Replace(sWork2, vbCrLf, "")
                                        If sKey = sWork2 Then
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NO), iIndex + iCount).Value = KojiKeireiRec(k).Cells(0).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO1), iIndex + iCount).Value = KojiKeireiRec(k).Cells(6).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO2), iIndex + iCount).Value = KojiKeireiRec(k).Cells(7).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO3), iIndex + iCount).Value = KojiKeireiRec(k).Cells(8).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO4), iIndex + iCount).Value = KojiKeireiRec(k).Cells(9).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO12), iIndex + iCount).Value = KojiKeireiRec(k).Cells(12).Value
                                            dgvKojiIchiranData(CStr(COLUMN_INDEX.NENDO13), iIndex + iCount).Value = KojiKeireiRec(k).Cells(13).Value
                                            KojiKeireiRec(k).Cells(2).Value = ""
                                            KojiKeireiRec(k).Cells(3).Value = ""
                                            Exit For
                                        End If
                                    Next

                            End Select

                            ' iCount counts the imported records and moves the target row down one
                            ' for each.
                            iCount = iCount + 1

                        End If
                    End If
                Next
            End With

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' InputFlag is true once any record passes both the amount filter and the period
            ' filter.
            If InputFlag = True Then
                MessageBox.Show("工事経歴書に入力されている工事進行基準適用工事を読み込みました。　", "工事経歴書参照", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                '削除してあった一覧表を戻す
                With dgvKojiIchiranData
                    ' No record was imported, so no matching ran and KojiKeireiRec still holds the
                    ' original values, which are re-added in their original order.
                    For i = 0 To KojiKeireiRec.Length - 1
                        .Rows.Add()
                        For j = 0 To .Columns.Count - 1
                            .Rows(i).Cells(j).Value = KojiKeireiRec(i).Cells(j).Value
                        Next
                    Next

                    '2017.09.28 追加-----------------------------------
                    '＊工事経歴書に抽出期間に含まれる工事進行基準適用工事がないとき

                    '2017/11/16_内訳書_計算式_印刷仕様変更指摘事項_№53対応
                    'すでに表に他のデータが入力されている場合は
                    Dim InputFlag2 As Boolean = False

                    ' Only when a restored row (not the last) has a cell with a non-empty
                    ' formatted value is the user asked whether to clear the grid; otherwise a
                    ' plain notice is shown.
                    For i = 0 To .Rows.Count - 2
                        For j = 0 To .Columns.Count - 1
                            If VB.Len(CStr(.Rows(i).Cells(j).FormattedValue)) > 0 Then
                                InputFlag2 = True
                                Exit For
                            End If
                        Next
                        If InputFlag2 = True Then
                            Exit For
                        End If
                    Next

                    If InputFlag2 = True Then
                        If MessageBox.Show("工事経歴書に抽出期間に含まれる工事進行基準適用工事がありませんでした。　" + vbCrLf + vbCrLf + "現在入力されているデータを削除しますか？" + vbCrLf + vbCrLf + "※[キャンセル]ボタンを押すと、入力されていたデータは残ります。" _
                            , "工事経歴書参照", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.OK Then
                            '一覧表データを削除
                            For i = 0 To .Rows.Count - 2
                                ' On OK every row but the last is deleted again; Cancel keeps the
                                ' restored rows.
                                .Rows.RemoveAt(0)
                            Next
                        End If
                    Else
                        'メッセージを追加
                        MessageBox.Show("工事経歴書に抽出期間に含まれる工事進行基準適用工事がありませんでした。　", "工事経歴書参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    '終了----------------------------------------
                End With
            End If

        Catch ex As Exception
            ' Once the rows have been removed, the grid is restored from the backup values here.
            If bRemoved AndAlso KojiBackup IsNot Nothing Then
                ' Rows that may be partly filled are deleted first. The grid is then rebuilt from
                ' KojiBackup, whose key values are never blanked.
                With dgvKojiIchiranData
                    For i = 0 To .Rows.Count - 2
                        .Rows.RemoveAt(0)
                    Next
                    For i = 0 To KojiBackup.GetLength(0) - 1
                        .Rows.Add()
                        For j = 0 To .Columns.Count - 1
                            .Rows(i).Cells(j).Value = KojiBackup(i, j)
                        Next
                    Next
                End With
            End If
            ' The exception text is added to the message, which is shown after any restore.
            MessageBox.Show("工事経歴書のデータの読み込みに失敗しました。" & vbCrLf & ex.Message, sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    '一覧表にデータが入っているか
    Private Function CheckKojiDataExist() As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim sWork As String
        Dim bFlag As Boolean


        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            bFlag = False

            With dgvKojiIchiranData
                ' Every row but the last is scanned, and the result is True at the first cell that
                ' counts. The NO column counts only when it is numeric and equal to 1 or 2, so 0,
                ' 3 or text there count as empty. Any other column counts when its trimmed text,
                ' with CRLF removed, is not empty.
                For i = 0 To .Rows.Count - 2
                    For j = 0 To .Columns.Count - 1
                        'CellがNothingでないことを調べる
                        If .Rows(i).Cells(j).Value IsNot Nothing Then
                            'CellのValueを文字列として取得する
                            sWork = VB.Trim(CStr(.Rows(i).Cells(j).Value))
                            sWork = Replace(sWork, vbCrLf, "")
                        Else
                            sWork = ""
                        End If

                        Select Case .Columns(j).Name
                            Case CStr(COLUMN_INDEX.NO)
                                '1:着工 2:竣工　フラグ
                                If IsNumeric(sWork) = True Then
                                    If CInt(sWork) = 1 OrElse CInt(sWork) = 2 Then
                                        bFlag = True
                                        ' Exit For leaves only the column loop; the bFlag check
                                        ' below ends the row loop.
                                        Exit For
                                    End If
                                End If
                            Case Else
                                If VB.Len(sWork) > 0 Then
                                    bFlag = True
                                    Exit For
                                End If
                        End Select
                    Next
                    If bFlag = True Then
                        Exit For
                    End If
                Next
            End With

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            Return bFlag

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' Any exception gives False, the same result as an empty grid.
            Return False
        End Try

    End Function

    '請負期間内かの判定を行う
    Private Function CheckInPeriod(ByVal KojiRec As KojiRowRecord2008, ByVal From_Date As String, ByVal To_Date As String) As Boolean
        Dim bInPeriod As Boolean
        Dim dKojiDate As Date, bHasDate As Boolean

        Try
            ' A record stays in the period unless it starts after To_Date or ends before
            ' From_Date, so the overlap test is inclusive at day level. An empty date field skips
            ' its side, and so does a bound that IsDate2 rejects.
            bInPeriod = True

            '工事期間の開始
            dKojiDate = Date.MinValue
            bHasDate = True
            If VB.Len(KojiRec.Date1) <= 0 Then
                bHasDate = False
            End If
            If bHasDate AndAlso IsDate2(KojiRec.Date1) Then
                dKojiDate = CDate2(KojiRec.Date1)
            End If
            If bHasDate Then
                If dKojiDate = Date.MinValue Then
                    '規定はしていない
                End If
                ' DateDiff(To_Date, start) above 0 means the start is at least one day after
                ' To_Date. A start on the same day gives 0 and is kept.
                If IsDate2(To_Date) AndAlso DateDiff(DateInterval.Day, CDate2(To_Date), dKojiDate) > 0 Then
                    bInPeriod = False
                End If
            End If

            If bInPeriod = False Then
                ' Once the start test fails, the end test is skipped.
                Return bInPeriod
            End If

            '工事期間の終了
            dKojiDate = Date.MinValue
            bHasDate = True
            If VB.Len(KojiRec.Date2) <= 0 Then
                bHasDate = False
            End If
            ' A non-empty Date2 that IsDate2 rejects leaves Date.MinValue, which lies before any
            ' valid From_Date, so such a record is excluded. On the start side, Date.MinValue
            ' never lies after To_Date, so it passes.
            If bHasDate AndAlso IsDate2(KojiRec.Date2) Then
                dKojiDate = CDate2(KojiRec.Date2)
            End If
            If bHasDate Then
                If dKojiDate = Date.MinValue Then
                    '規定はしていない
                End If
                ' An end one day before From_Date gives 1 and excludes the record.
                If IsDate2(From_Date) AndAlso DateDiff(DateInterval.Day, dKojiDate, CDate2(From_Date)) > 0 Then
                    bInPeriod = False
                End If
            End If

            Return bInPeriod

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            ' An exception gives False, so the record is not imported.
            Return False
        End Try

    End Function

    Partial Private Class RowComparer
        Implements System.Collections.IComparer

        ''' <summary>
        ''' The multiplier for each key: 1 for ascending, -1 for descending, 0 for none. The
        ''' constructor fills only the first three of the four slots, so the fourth keeps its
        ''' default of 0.
        ''' </summary>
        Private sortOrderModifier(4 - 1) As Integer
        ''' <summary>
        ''' Valid key column indices are packed at the front; unused slots among the first three are
        ''' -1.
        ''' </summary>
        Private keyColNumber(4 - 1) As Integer
        ''' <summary>
        ''' Set from pCode by the constructor.
        ''' </summary>
        Private prefCode As Long = 0

        ''' <summary>
        ''' Reads the first three entries of keyCol and sortOrder, so both need at least three. Only
        ''' columns from 0 to below maxColumn are kept, and later keys shift forward. For example,
        ''' keyCol {5,-1,2} with {Ascending,Descending,Descending} and maxColumn 10 gives
        ''' keyColNumber {5,2,-1,0} and modifiers {1,-1,0,0}.
        ''' </summary>
        Public Sub New(ByVal keyCol() As Integer, ByVal sortOrder() As System.Windows.Forms.SortOrder, ByVal maxColumn As Integer, ByVal pCode As Long)
            Dim i As Integer, j As Integer

            j = 0
            For i = 0 To 3 - 1
                If keyCol(i) >= 0 And keyCol(i) < maxColumn Then
                    keyColNumber(j) = keyCol(i)
                    If sortOrder(i) = System.Windows.Forms.SortOrder.Descending Then
                        sortOrderModifier(j) = -1
                    ElseIf sortOrder(i) = System.Windows.Forms.SortOrder.Ascending Then
                        sortOrderModifier(j) = 1
                    Else
                        sortOrderModifier(j) = 0
                    End If

                    j = j + 1
                End If
            Next

            For i = j To 3 - 1
                keyColNumber(i) = -1
                sortOrderModifier(i) = 0
            Next

            prefCode = pCode

        End Sub

    End Class

    '工事進行基準及び収益認識に関する会計基準の適用指針に基づく工事進行基準による完成工事高
    '工事進行基準適用工事　工事経歴書を追加
    Private Function SaveData() As Boolean
        Dim bFlag As Boolean

        ' Both saves are attempted even when the first fails, and each failure shows its own
        ' message. The result is True only when both succeed.
        bFlag = True

        '審査基準日、入力金額(2種類)を保存
        If SaveDateAndSettingData() = False Then
            MessageBox.Show("審査基準日、入力金額の設定を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bFlag = False
        End If

        '一覧表に入力されているデータを保存
        If SaveKojiIchiranData() = False Then
            MessageBox.Show("一覧表を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bFlag = False
        End If

        If bFlag = True Then
            ' bEdit is cleared and SaveRegFlag is called only on full success, so the form stays
            ' marked as edited after a partial failure.
            bEdit = False
            SaveRegFlag()


        End If

        Return bFlag

    End Function

End Class

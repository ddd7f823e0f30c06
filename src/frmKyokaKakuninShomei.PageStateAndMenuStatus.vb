' Copies what the user has entered on the current page back into that page's record, and sets the
' title and the paging and page-editing menu and toolbar controls from the shared page counters.
' SaveCurrentPageData writes to KyokaKakuninShomeiPageRec at index CurrentPage - 1, so CurrentPage
' is 1-based and must still name the page being left when it is called. SetViewFuncStatus and
' SetPageEditFuncStatus only read CurrentPage, CurrentMaxPage and DefMaxPage. They should be rerun
' whenever those counters change, because nothing else here refreshes the enabled states.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

#Region "ページ管理用変数"
    '-------------------------------------
    'ページ管理用変数
    '-------------------------------------
#End Region

#Region "現在表示している画面の内容をKyokaKakuninShomeiPageRec構造体変数に反映するサブルーチン"
    '-------------------------------------------------------------------------------
    '機能：現在表示している画面の内容をKyokaKakuninShomeiPageRec構造体変数に反映するサブルーチン
    '引数：
    '戻値：なし
    '備考：
    '-------------------------------------------------------------------------------
    Private Sub SaveCurrentPageData()
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim i As Integer
            Dim ColIdx As Integer
            Dim sWork As String

            '編集中の項目を確定する
            dgvKyokaGyoshuData.EndEdit()

            ' The target record is chosen once from CurrentPage. Most lines below repeat the full
            ' array expression rather than using the With shorthand, but they write to the same
            ' record.
            With KyokaKakuninShomeiPageRec(CurrentPage - 1)
                ' Combo items must be DictionaryEntry values, and only their Value is stored. Any
                ' exception here or below resets the cursor and is passed on to the caller, and the
                ' fields not yet written keep their previous values.
                .iKakuninShomei = CType(cboKakuninShomei.SelectedItem, DictionaryEntry).Value

                ' Text that IsNumeric rejects, including empty text, becomes 1. A numeric value
                ' outside the Integer range makes CType throw an overflow error, which reaches the
                ' Catch below.
                If IsNumeric(Trim(txtNeedNum.Text)) = True Then
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).iNeedNum = CType(Trim(txtNeedNum.Text), Integer)
                Else
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).iNeedNum = 1
                End If
                ' Keeps the count at least 1. For example, "0" or "-3" are stored as 1 and "5"
                ' stays 5.
                If KyokaKakuninShomeiPageRec(CurrentPage - 1).iNeedNum <= 0 Then KyokaKakuninShomeiPageRec(CurrentPage - 1).iNeedNum = 1

                ' When IsDate2 rejects the text, Date.MinValue is stored as the value for no date.
                If IsDate2(Trim(txtSubmitDate.Text)) = True Then
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).dSubmitDate = CDate2(Trim(txtSubmitDate.Text))
                Else
                    KyokaKakuninShomeiPageRec(CurrentPage - 1).dSubmitDate = Date.MinValue
                End If

                ' These strings are stored trimmed and may be empty. No other check is made.
                KyokaKakuninShomeiPageRec(CurrentPage - 1).sKyokaCorpName = Trim(txtKyokaCorpName.Text)
                KyokaKakuninShomeiPageRec(CurrentPage - 1).sKyokaApfName = Trim(txtKyokaApfName.Text)
                KyokaKakuninShomeiPageRec(CurrentPage - 1).sKyokaAddress = Trim(txtKyokaAddress.Text)

                ' This assumes the grid has at least PageRow rows, because Rows(i) is indexed
                ' directly. With fewer rows an index error is raised, and any rows already copied
                ' stay written to the record.
                For i = 0 To PageRow - 1
                    ' Each cell is sent to a field by matching the column's Name against CStr of a
                    ' colKyokaGyoshu member. A column whose name matches no case is skipped
                    ' without any error.
                    For ColIdx = 0 To dgvKyokaGyoshuData.Columns.Count - 1
                        With KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(i)
                            ' A cell with no value is treated as an empty string. That sends it to
                            ' each field's fallback: 0, Date.MinValue, an empty string or
                            ' Indeterminate.
                            If dgvKyokaGyoshuData.Rows(i).Cells.Item(ColIdx).Value Is Nothing = False Then
                                sWork = Trim(CType(dgvKyokaGyoshuData.Rows(i).Cells.Item(ColIdx).Value, String))
                            Else
                                sWork = ""
                            End If

                            Select Case dgvKyokaGyoshuData.Columns(ColIdx).Name
                                Case CStr(colKyokaGyoshu.Min)    '業種コード
                                    ' A code that is not numeric is stored as 0, not left empty.
                                    If IsNumeric(sWork) = True Then
                                        .iMinCode = CType(sWork, Integer)
                                    Else
                                        .iMinCode = 0
                                    End If

                                ' This uses the same IsDate2 and CDate2 rule as the submit date,
                                ' with Date.MinValue as the fallback.
                                Case CStr(colKyokaGyoshu.PmtDate)    '申請・完成日
                                    If IsDate2(sWork) = True Then
                                        .dPmtDate = CDate2(sWork)
                                    Else
                                        .dPmtDate = Date.MinValue
                                    End If

                                Case CStr(colKyokaGyoshu.PmtType)    '申請・完成区分
                                    .sPmtType = sWork

                                ' The year is padded to at least two digits: "5" becomes "05". A
                                ' longer value is not cut, so "123" stays "123".
                                Case CStr(colKyokaGyoshu.PmtYear)    '番号（年度）
                                    If IsNumeric(sWork) = True Then
                                        .sPmtYear = CType(sWork, Integer).ToString("00")
                                    Else
                                        .sPmtYear = ""
                                    End If

                                ' The document number is padded to six digits: "42" becomes
                                ' "000042". Non-numeric text is stored as an empty string.
                                Case CStr(colKyokaGyoshu.PmtNo)    '番号（文書番号）
                                    If IsNumeric(sWork) = True Then
                                        .sPmtNo = CType(sWork, Integer).ToString("000000")
                                    Else
                                        .sPmtNo = ""
                                    End If

                                ' Every trade column from here to the end of the Select converts
                                ' its cell text through GetCurrentPageCheckState, so each of these
                                ' fields holds only Checked or Indeterminate.
                                Case CStr(colKyokaGyoshu.Doboku)    '土木工事業
                                    .iDoboku = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Kenchiku)    '建築工事業
                                    .iKenchiku = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Daiku)    '大工工事業
                                    .iDaiku = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Sakan)    '左官工事業
                                    .iSakan = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Tobi)    'とび・土工工事業
                                    .iTobiDoko = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Ishi)    '石工事業
                                    .iIshi = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Yane)    '屋根工事業
                                    .iYane = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Denki)    '電気工事業
                                    .iDenki = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Kan)    '管工事業
                                    .iKan = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Tile)    'タイル・れんが・ブロック工事業
                                    .iTile = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.KoKozobutsu)    '鋼構造物工事業
                                    .iKoKozobutsu = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Tekkin)    '鉄筋工事業
                                    .iTekkin = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Hoso)    '舗装工事業
                                    .iHoso = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Shunsetsu)    '浚せつ工事業
                                    .iShunsetsu = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Bankin)    '板金工事業
                                    .iBankin = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Glass)    'ガラス工事業
                                    .iGlass = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Toso)    '塗装工事業
                                    .iToso = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Bosui)    '防水工事業
                                    .iBosui = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Naiso)    '内装仕上工事業
                                    .iNaiso = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.KikaiKigu)    '機械器具設置工事業
                                    .iKikaiKigu = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.NetsuZetsuen)    '熱絶縁工事業
                                    .iNetsuZetsuen = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.DenkiTsushin)    '電気通信工事業
                                    .iDenkiTsushin = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Zoen)    '造園工事業
                                    .iZoen = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Sakusei)    'さく井工事業
                                    .iSakusei = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Tategu)    '建具工事業
                                    .iTategu = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Suido)    '水道施設工事業
                                    .iSuido = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Shobo)    '消防施設工事業
                                    .iShobo = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Seiso)    '清掃施設工事業
                                    .iSeiso = GetCurrentPageCheckState(sWork)

                                Case CStr(colKyokaGyoshu.Kaitai)    '解体工事業
                                    .iKaitai = GetCurrentPageCheckState(sWork)
                            End Select
                        End With
                    Next
                Next
            End With

            ' The cursor is restored only on the success path here. The Catch restores it when an
            ' error occurs.
            Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The cursor is reset before the bare Throw, which passes on the original exception
            ' with its stack trace.
            Windows.Forms.Cursor.Current = Cursors.Default
            Throw

        End Try

    End Sub
#End Region

    '-------------------------------------------------------------------------------
    '機能：チェックの状態を取得する
    '引数：sCheckState セルの値
    '戻値：チェックの状態
    '備考：
    '-------------------------------------------------------------------------------
    Private Function GetCurrentPageCheckState(ByVal sCheckState As String) As Integer
        ' Only a numeric string equal to CheckState.Checked (1) gives Checked. Every other input
        ' gives Indeterminate, including "0", "2" and "", so Unchecked is never returned. For
        ' example, "1" gives Checked and "0" gives Indeterminate.
        If IsNumeric(sCheckState) = True Then
            If CType(sCheckState, Integer) = CheckState.Checked Then
                Return (CheckState.Checked)
            End If
        End If

        Return (CheckState.Indeterminate)

    End Function

    '-------------------------------------------------------------------------------
    '機能：メニュー・ツールバーの表示機能を制御するサブルーチン
    '引数：なし
    '戻値：なし
    '備考：
    '-------------------------------------------------------------------------------
    Private Sub SetViewFuncStatus()
        ' Any error here is silently swallowed, so the title and controls may be left partly
        ' updated.
        Try
            'タイトルを設定する
            With lblTitle
                ' With several pages, the title gets a page counter. Page 2 of 3 shows sDlgTitle
                ' followed by "（2ページ/3ページ）".
                If CurrentMaxPage <= 1 Then     '1ページのみ？
                    .Text = sDlgTitle
                Else                            '複数ページ？
                    .Text = sDlgTitle & "（" & CStr(CurrentPage) & "ページ/" & CStr(CurrentMaxPage) & "ページ）"
                End If

                ' Centres the label inside pnlSheet. For example, a sheet 800 wide and a label 300
                ' wide give Left = 250. If the label is wider than the sheet, it is pinned at 20.
                If pnlSheet.Width > .Width Then
                    .Left = (pnlSheet.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25

                ' The back panel is placed 5 pixels right of and below the label and given the
                ' label's size, so it follows the label's new position.
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)

            End With

            With mnuView
                '最初に追加されているのが前提
                .Enabled = True

                ' On page 1, the top and previous toolbar buttons are always off. If there is only
                ' one page, the whole view menu is disabled instead of its items, so those menu
                ' items keep whatever states they had before.
                If CurrentPage <= 1 Then                        '１ページ目？
                    tlbBtnViewTopPage.Enabled = False
                    tlbBtnViewPrevPage.Enabled = False

                    If CurrentMaxPage > 1 Then
                        mnuViewTopPage.Enabled = False
                        mnuViewPrevPage.Enabled = False

                        mnuViewNextPage.Enabled = True
                        tlbBtnViewNextPage.Enabled = True

                        mnuViewLastPage.Enabled = True
                        tlbBtnViewLastPage.Enabled = True
                    Else
                        ' Disabling the parent menu hides all its page commands at once. Next and
                        ' last are still turned off on the toolbar separately, because toolbar
                        ' buttons do not follow the menu.
                        .Enabled = False

                        tlbBtnViewNextPage.Enabled = False

                        tlbBtnViewLastPage.Enabled = False
                    End If
                Else
                    ' Any page after the first can go to the top or previous page. Next and last
                    ' depend on whether this is the final page.
                    mnuViewTopPage.Enabled = True
                    tlbBtnViewTopPage.Enabled = True

                    mnuViewPrevPage.Enabled = True
                    tlbBtnViewPrevPage.Enabled = True
                    ' For example, on page 3 of 5 all four commands are enabled. On page 5 of 5,
                    ' next and last are turned off.
                    If CurrentPage < CurrentMaxPage Then
                        mnuViewNextPage.Enabled = True
                        tlbBtnViewNextPage.Enabled = True

                        mnuViewLastPage.Enabled = True
                        tlbBtnViewLastPage.Enabled = True
                    Else
                        mnuViewNextPage.Enabled = False
                        tlbBtnViewNextPage.Enabled = False

                        mnuViewLastPage.Enabled = False
                        tlbBtnViewLastPage.Enabled = False
                    End If
                End If
            End With

        Catch ex As Exception
            '処理なし
        End Try

    End Sub

    '-------------------------------------------------------------------------------
    '機能：メニュー・ツールバーのページの編集機能を制御するサブルーチン
    '引数：なし
    '戻値：なし
    '備考：
    '-------------------------------------------------------------------------------
    Private Sub SetPageEditFuncStatus()
        Try
            ' Insert and add are allowed while there is a single page or the count is below
            ' DefMaxPage. Delete is allowed only when more than one page exists. For example,
            ' three pages with a limit above three enable all six controls.
            If CurrentMaxPage <= 1 Then             '1ページのみ？
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = False
                tlbBtnDeletePage.Enabled = False

            ElseIf CurrentMaxPage < DefMaxPage Then '最大ページ数未満？
                mnuPEditInsertPage.Enabled = True
                tlbBtnInsertPage.Enabled = True
                mnuPEditAddPage.Enabled = True
                tlbBtnAddPage.Enabled = True
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True

            Else                                    '最大ページ数？
                mnuPEditInsertPage.Enabled = False
                tlbBtnInsertPage.Enabled = False
                mnuPEditAddPage.Enabled = False
                tlbBtnAddPage.Enabled = False
                mnuPEditDeletePage.Enabled = True
                tlbBtnDeletePage.Enabled = True
            End If

        Catch ex As Exception
            '処理なし
        End Try

    End Sub

End Class

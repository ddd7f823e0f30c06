' Runs the file and edit menus of a form that lists a customer's delivery or service-contract
' history, and exports that history to Excel in a fixed table layout. Print and preview first
' commit the grid edit, offer to save if bEdit is set, then hand this form and CustID to the print
' routine, with a title that depends on MakeSheet. The Excel export reads the grid through
' GetOutputCellData, fills rows from row 2 of a hidden new workbook, and redraws borders. It then
' either shows Excel or copies the rows as tab-separated text and quits Excel. Cut and copy act
' only on a focused TextBox or DataGridView.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class frmBuppinGyomuKeireki
    Inherits System.Windows.Forms.Form

    '顧客コード
    '作成する一覧表 1:物品納入経歴書 2:業務委託経歴書
    'データに変更があるか
#Region "「ファイル」メニュー"
    '------------------------------------------------------------------------------------------------
    '「ファイル」メニュー
    '------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------
    'ファイル -- 終了
    '------------------------------------------------------------------------------------------------
    Private Sub mnuFileExit_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles mnuFileExit.Click, tlbBtnExit.Click

        '画面を閉じる
        Me.Close()

    End Sub

    '------------------------------------------------------------------------------------------------
    'ファイル -- 上書き保存
    '------------------------------------------------------------------------------------------------
    Private Sub mnuFileSave_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles mnuFileSave.Click, tlbBtnSave.Click

        'DataGridViewの編集中フラグを解除する
        Me.dgvBuppinGyomuKeirekiData.EndEdit()

        'データを保存する
        Call SaveData()

    End Sub

    '------------------------------------------------------------------------------------------------
    'ファイル -- 印刷
    '------------------------------------------------------------------------------------------------
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) _
        Handles mnuFilePrint.Click, tlbBtnPrint.Click

        'DataGridViewの編集中フラグを解除する
        Me.dgvBuppinGyomuKeirekiData.EndEdit()

        '編集された場合警告
        If bEdit = True Then
            ' The prompt only appears when bEdit is set. EndEdit runs first, so a cell that is
            ' still being typed into is committed to the grid before the check.
            Dim Ret As DialogResult = _
                MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                "印刷前データ保存", MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Exclamation)
            ' Yes saves first, No prints the unsaved grid as it stands, and Cancel aborts, so the
            ' three answers lead to three different outcomes.
            If Ret = Windows.Forms.DialogResult.Yes Then
                ' A failed SaveData stops the print, so a failed save is never followed by
                ' printing.
                If Not SaveData() Then Exit Sub
            ElseIf Ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷データ設定
        PrintRootForm = Me
        ' PrintRootForm and PrintCustID are assigned before PrintPreview runs, so they hold this
        ' form and its customer code at that time.
        PrintCustID = CustID

        ' The first PrintPreview argument is True here, which prints after the preview. The
        ' preview handler passes False. Any MakeSheet value other than BUPPIN or GYOMU falls
        ' through and does nothing.
        Select Case MakeSheet
            Case BUPPIN
                'プレビュー表示後印刷
                PrintPreview(True, "*物品納入経歴書*", "*物品納入経歴書*", False)
            Case GYOMU
                'プレビュー表示後印刷
                PrintPreview(True, "*業務委託経歴書*", "*業務委託経歴書*", False)
        End Select

    End Sub

    '------------------------------------------------------------------------------------------------
    'ファイル -- 印刷プレビュー
    '------------------------------------------------------------------------------------------------
    Private Sub mnuFilePreview_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles mnuFilePreview.Click, tlbBtnPreview.Click

        'DataGridViewの編集中フラグを解除する
        Me.dgvBuppinGyomuKeirekiData.EndEdit()

        '編集された場合警告
        If bEdit = True Then
            Dim Ret As DialogResult = _
                MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                "印刷プレビュー前データ保存", MessageBoxButtons.YesNoCancel, _
                                MessageBoxIcon.Exclamation)
            If Ret = Windows.Forms.DialogResult.Yes Then
                If Not SaveData() Then Exit Sub
            ElseIf Ret = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        '印刷データ設定
        PrintRootForm = Me
        PrintCustID = CustID


        ' This follows the same save-then-print flow as the print handler, except that
        ' PrintPreview gets False and only the preview is shown.
        Select Case MakeSheet
            Case BUPPIN
                '印刷プレビュー表示

                PrintPreview(False, "*物品納入経歴書*", "*物品納入経歴書*", False)
            Case GYOMU
                '印刷プレビュー表示

                PrintPreview(False, "*業務委託経歴書*", "*業務委託経歴書*", False)
        End Select

    End Sub

#End Region
#Region "「編集」メニュー"
    '------------------------------------------------------------------------------------------------
    '「編集」メニュー
    '------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------
    '編集 -- 切り取り
    '------------------------------------------------------------------------------------------------
    Private Sub mnuEditCut_Click(ByVal sender As Object,
                                 ByVal e As System.EventArgs) _
        Handles mnuEditCut.Click, tlbBtnCut.Click, contMnuCut.Click

        ' The command goes to whichever control has focus. Any other control type is ignored. For
        ' the grid, dgvCut calls dgvCopy before dgvDelete, so the clipboard gets the cells before
        ' they are cleared.
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            'テキストボックスコントロールの場合

            '切り取り
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Cut()

        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'DataGridViewコントロールの場合

            'DataGridView切り取り
            dgvCut()

        End If

    End Sub

    '------------------------------------------------------------------------------------------------
    'DataGridView切り取り
    '------------------------------------------------------------------------------------------------
    Private Sub dgvCut()

        'まずコピーする
        dgvCopy()
        '切り取るなのでセルの内容を消す
        dgvDelete()

    End Sub

    '------------------------------------------------------------------------------------------------
    '編集 -- コピー
    '------------------------------------------------------------------------------------------------
    Private Sub mnuEditCopy_Click(ByVal sender As Object,
                                  ByVal e As System.EventArgs) _
        Handles mnuEditCopy.Click, tlbBtnCopy.Click, contMnuCopy.Click

        ' dgvCopy runs under On Error Resume Next, so a clipboard failure is silent. It then puts
        ' back only the text form of the copied data.
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            'テキストボックスコントロールの場合

            'コピー
            CType(Me.ActiveControl, System.Windows.Forms.TextBox).Copy()

        ElseIf TypeOf Me.ActiveControl Is DataGridView Then
            'DataGridViewコントロールの場合

            'DataGridViewコピー
            dgvCopy()

        End If

    End Sub

    '------------------------------------------------------------------------------------------------
    'DataGridViewコピー
    '------------------------------------------------------------------------------------------------
    Private Sub dgvCopy()
        'エラーは無視
        On Error Resume Next
        'TEXT形式でコピー
        Clipboard.SetDataObject(dgvGetClipboard())
        'クリップボードに残り続けないよう、TEXT形式をペーストしておく
        Clipboard.SetDataObject(Clipboard.GetData(DataFormats.Text))
        'エラー無視解除
        On Error GoTo 0
    End Sub

#End Region
#Region "Excel出力(実績調書形式)"
    '------------------------------------------------------------------------------------------------
    'Excel出力(実績調書形式)
    '※納入経歴書と業務経歴書で作成することができます
    '------------------------------------------------------------------------------------------------
    Private Sub OutputExcel_JissekiFormat(Optional ByVal bCopy As Boolean = False)

        ' Each COM object from Excel gets its own variable, so the Finally block can release the
        ' application, workbook collection, workbook and sheet one by one.
        Dim ExcObj As Excel.Application = Nothing '' Excel Object
        Dim ExcBooks As Excel.Workbooks = Nothing '' Excel Book コレクション
        Dim ExcBook As Excel.Workbook = Nothing '' Excel Book
        Dim ExcSheet As Excel.Worksheet = Nothing ''  Excel Sheet
        ' These three ranges are reused for each header cell and each border pass. They are
        ' released after each use, and Finally releases them again only if an exception left one
        ' set.
        Dim WorkRange As Excel.Range = Nothing
        Dim StartRange As Excel.Range = Nothing
        Dim EndRange As Excel.Range = Nothing
        '作業用データ
        Dim bExcelOutput As Boolean
        Dim DChkDatum As Date
        Dim i, j As Integer
        ' strCellNendo holds the contract date text and strCellKingaku holds the contract amount
        ' text for the row being written.
        Dim strCellNendo, strCellKingaku As String
        ' This is the next sheet row to write. Row 1 is the header, so data starts at row 2, and
        ' ExcRow ends one past the last written row.
        Dim ExcRow As Integer = 2
        '必要な罫線を記号化
        Const lcTop As Integer = 8
        Const lcLeft As Integer = 7
        Const lcBottom As Integer = 9
        Const lcRight As Integer = 10
        Const lcInsideH As Integer = 12
        Const lcInsideV As Integer = 11
        'エラー処理
        Try
            '作成する一覧表
            If MakeSheet <> BUPPIN AndAlso MakeSheet <> GYOMU Then Exit Sub

            'ていねいなマウスポインタ
            Cursor.Current = Cursors.WaitCursor

            'Excelオブジェクト作成
            ExcObj = CreateObject("Excel.Application")

            ' If no Excel object is available, a warning is shown and the method returns before
            ' any sheet work. Finally still runs.
            If (ExcObj Is Nothing = True) Then
                MessageBox.Show("Excelを起動できませんでした。　", "Excel出力", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                'マウスポインタを元に戻す
                Cursor.Current = Cursors.Default

                Exit Sub
            End If

            '非表示起動
            ExcObj.Application.Visible = False

            'Excel.Workbooks オブジェクト作成
            ExcBooks = ExcObj.Workbooks
            'Excel.Workbook オブジェクト作成
            ExcBook = ExcBooks.Add()
            'Excel.Worksheet オブジェクト作成(シート１)
            ExcSheet = ExcBook.Worksheets(1)

            'シートは横向き
            ExcSheet.PageSetup.Orientation = Excel.XlPageOrientation.xlLandscape

            'シート名設定
            ExcSheet.Name = "実績調書"

            'フォント設定（MS明朝,10ポイント）
            ExcSheet.Columns.Font.Size = 10
            ' The font is set on every column before any text is written, so all cells, including
            ' the header, use 10pt MS Mincho.
            ExcSheet.Columns.Font.Name = "ＭＳ 明朝"

            'ヘッダー作成
            With ExcSheet

                'A列（発注者）
                .Cells(1, 1) = "発　注　者"
                ' Each header cell is fetched only to set its column width, or its row height for
                ' A1, and is released at once so no Range reference builds up.
                WorkRange = .Cells(1, 1)
                WorkRange.ColumnWidth = 13.13
                WorkRange.RowHeight = 26.25
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'B列（業務内容）
                .Cells(1, 2) = "業　　務　　内　　容"
                WorkRange = .Cells(1, 2)
                WorkRange.ColumnWidth = 31.25
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'C列（期間）
                WorkRange = .Cells(1, 3)
                WorkRange.ColumnWidth = 13.25
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'D列（...）
                WorkRange = .Cells(1, 4)
                WorkRange.ColumnWidth = 1.88
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'E列（期間...年月）
                WorkRange = .Cells(1, 5)
                WorkRange.ColumnWidth = 13.25
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'C1セルとE1セルをセル結合
                .Range("C1:E1").MergeCells = True
                ' The caption is written after the merge, into the top-left cell C1 of the merged
                ' area, which is the cell that shows it.
                .Cells(1, 3) = "期  間"
                'F列（契約金額（円）...百万）
                WorkRange = .Cells(1, 6)
                WorkRange.ColumnWidth = 8.75
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'G列（契約金額（円）...千円）
                WorkRange = .Cells(1, 7)
                WorkRange.ColumnWidth = 6.13
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'F1セルとG1セルをセル結合
                .Range("F1:G1").MergeCells = True
                ' F and G form the amount. F shows the larger part, and G shows a three-digit tail
                ' plus the yen sign, so both sit under one caption.
                .Cells(1, 6) = "契約金額（円）"
                'H列（契約締結年月...元号）
                WorkRange = .Cells(1, 8)
                WorkRange.ColumnWidth = 4.38
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'I列〜L列（契約締結年月）
                WorkRange = .Range("I1:L1")
                WorkRange.ColumnWidth = 2.63
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                'H1セルとL1セルをセル結合
                .Range("H1:L1").MergeCells = True
                .Cells(1, 8) = "契約締結年月"

            End With

            '罫線設定
            With ExcSheet.Range("A1:L2")

                ' All header and first-data-row lines start as style 1. Row 2 is included so the
                ' grid exists even before data is known, and the rebuild later redraws it per
                ' column.
                .Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle = 1
                .Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle = 1
                .Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = 1
                .Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = 1
                .Borders(Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = 1
                .Borders(Excel.XlBordersIndex.xlInsideVertical).LineStyle = 1

            End With
            With ExcSheet.Range("B1")
                ' The line between B and C in the header row gets a different style, 2, from the
                ' surrounding lines.
                .Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle = 2
            End With

            '入力データチェックフラグをリセット
            bExcelOutput = False

            'セル作成先開始行設定
            With dgvBuppinGyomuKeirekiData

                ' The loop stops one short of Rows.Count, so the last grid row is never exported.
                ' With 5 rows, i runs from 0 to 3.
                For i = 0 To .Rows.Count - 2

                    ' Hidden rows are skipped, so only the rows currently visible in the grid are
                    ' exported.
                    If .Rows(i).Visible = True Then
                        If MakeSheet = BUPPIN Then
                            ' Columns are looked up by name. With Option Strict Off, the integers
                            ' passed to Cells(CStr(...)) and GetOutputCellData become names such
                            ' as "6", and only rows whose column "6" is "1" are written.
                            If CStr(.Rows(i).Cells(CStr(6)).Value) = "1" Then
                                'A列（発注者）
                                ExcSheet.Cells(ExcRow, 1) = GetOutputCellData(i, 0)
                                'B列（業務内容）
                                ExcSheet.Cells(ExcRow, 2) = GetOutputCellData(i, 1)
                                'C列〜E列（期間）
                                If GetOutputCellData(i, 7) = "1" Then
                                    ' When column "7" is "1", the start date is written as year
                                    ' and month only. Otherwise the full Japanese date is written.
                                    ExcSheet.Cells(ExcRow, 3) = ChangeJpDateYearMonth(GetOutputCellData(i, 4))
                                Else
                                    ExcSheet.Cells(ExcRow, 3) = ChangeJpDate(GetOutputCellData(i, 4))
                                End If
                                ' D holds only the range mark between the start date in C and the
                                ' end date in E.
                                ExcSheet.Cells(ExcRow, 4) = "～"
                                If GetOutputCellData(i, 7) = "1" Then
                                    ExcSheet.Cells(ExcRow, 5) = ChangeJpDateYearMonth(GetOutputCellData(i, 4))
                                Else
                                    ExcSheet.Cells(ExcRow, 5) = ChangeJpDate(GetOutputCellData(i, 4))
                                End If
                                'F列〜G列（契約金額）
                                If rdoYen.Checked = True Then
                                    ' The amount is written in two parts only when the yen option
                                    ' is selected. Otherwise F takes the grid's formatted display
                                    ' text as is.
                                    strCellKingaku = GetOutputCellData(i, 3)
                                    If Len(strCellKingaku) > 0 AndAlso IsNumeric(strCellKingaku) Then
                                        If CDec(strCellKingaku) >= 1 Then
                                            ' For amounts of 1 or more, F gets LNumDown(amount, 0)
                                            ' with thousands separators, and G gets the rest times
                                            ' 1000, padded to three digits. If LNumDown returns 12
                                            ' for 12.5, F is "12" and G is ",500円".
                                            ExcSheet.Cells(ExcRow, 6) = LNumDown(CDec(strCellKingaku), 0).ToString("#,##0")
                                            ExcSheet.Cells(ExcRow, 7) = "," & ((CDec(strCellKingaku) - LNumDown(CDec(strCellKingaku), 0)) * 1000).ToString("000") & "円"
                                        Else
                                            ExcSheet.Cells(ExcRow, 6) = ""
                                            ' Below 1, F is left blank. G gets the remainder times
                                            ' 1000 from CStr with no leading comma and no padding.
                                            ExcSheet.Cells(ExcRow, 7) = CStr((CDec(strCellKingaku) - LNumDown(CDec(strCellKingaku), 0)) * 1000) & "円"
                                        End If
                                    Else
                                        ' Empty or non-numeric amounts still produce the ",000円"
                                        ' tail, so the G column is never blank.
                                        ExcSheet.Cells(ExcRow, 6) = ""
                                        ExcSheet.Cells(ExcRow, 7) = ",000円"
                                    End If
                                Else
                                    ' The grid is indexed here by column name "3" and row i.
                                    ' FormattedValue carries the grid's own display formatting
                                    ' into F, and G gets the fixed tail.
                                    ExcSheet.Cells(ExcRow, 6) = dgvBuppinGyomuKeirekiData(CStr(3), i).FormattedValue
                                    ExcSheet.Cells(ExcRow, 7) = ",000円"
                                End If
                                'H列〜L列（契約締結年月）
                                strCellNendo = GetOutputCellData(i, 5)
                                ' The stored contract date is converted first, and IsDate2 decides
                                ' between writing era, year and month or writing the blank
                                ' fallback.
                                strCellNendo = ConvertToDateFromNumShort(strCellNendo)
                                If IsDate2(strCellNendo) Then
                                    DChkDatum = CDate2(strCellNendo)
                                    ExcSheet.Cells(ExcRow, 8) = GetNengo(DChkDatum, False)
                                    ExcSheet.Cells(ExcRow, 9) = GetJpYear(DChkDatum)
                                    ExcSheet.Cells(ExcRow, 10) = "年"
                                    ExcSheet.Cells(ExcRow, 11) = Format(DChkDatum, "MM")
                                    ExcSheet.Cells(ExcRow, 12) = "月"
                                Else
                                    ExcSheet.Cells(ExcRow, 8) = "平成"
                                    ExcSheet.Cells(ExcRow, 9) = ""
                                    ExcSheet.Cells(ExcRow, 10) = "年"
                                    ExcSheet.Cells(ExcRow, 11) = ""
                                    ExcSheet.Cells(ExcRow, 12) = "月"
                                End If
                                ' ExcRow moves only when a row is written, and bExcelOutput
                                ' records that at least one row exists.
                                ExcRow = ExcRow + 1
                                bExcelOutput = True
                            End If
                        Else
                            ' For the service-contract sheet, the output flag is column "16", and
                            ' every source column is taken from a second set of grid columns, "9"
                            ' to "18".
                            If CStr(.Rows(i).Cells(CStr(16)).Value) = "1" Then
                                'A列（発注者）
                                ExcSheet.Cells(ExcRow, 1) = GetOutputCellData(i, 9)
                                'B列（業務内容）
                                ExcSheet.Cells(ExcRow, 2) = GetOutputCellData(i, 10)
                                'C列〜E列（期間）
                                If GetOutputCellData(i, 17) = "1" Then
                                    ExcSheet.Cells(ExcRow, 3) = ChangeJpDateYearMonth(GetOutputCellData(i, 13))
                                Else
                                    ExcSheet.Cells(ExcRow, 3) = ChangeJpDate(GetOutputCellData(i, 13))
                                End If
                                ExcSheet.Cells(ExcRow, 4) = "～"
                                If GetOutputCellData(i, 18) = "1" Then
                                    ExcSheet.Cells(ExcRow, 5) = ChangeJpDateYearMonth(GetOutputCellData(i, 14))
                                Else
                                    ExcSheet.Cells(ExcRow, 5) = ChangeJpDate(GetOutputCellData(i, 14))
                                End If
                                'F列〜G列（契約金額）
                                If rdoYen.Checked = True Then
                                    ' The amount comes from column "12" and is split into F and G
                                    ' under the same rules as the delivery branch.
                                    strCellKingaku = GetOutputCellData(i, 12)
                                    If Len(strCellKingaku) > 0 AndAlso IsNumeric(strCellKingaku) Then
                                        If CDec(strCellKingaku) >= 1 Then
                                            ExcSheet.Cells(ExcRow, 6) = LNumDown(CDec(strCellKingaku), 0).ToString("#,##0")
                                            ExcSheet.Cells(ExcRow, 7) = "," & ((CDec(strCellKingaku) - LNumDown(CDec(strCellKingaku), 0)) * 1000).ToString("000") & "円"
                                        Else
                                            ExcSheet.Cells(ExcRow, 6) = ""
                                            ExcSheet.Cells(ExcRow, 7) = CStr((CDec(strCellKingaku) - LNumDown(CDec(strCellKingaku), 0)) * 1000) & "円"
                                        End If
                                    Else
                                        ExcSheet.Cells(ExcRow, 6) = ""
                                        ExcSheet.Cells(ExcRow, 7) = ",000円"
                                    End If
                                Else
                                    ' This branch is the same as the delivery branch's non-yen
                                    ' case, but it reads grid column "12".
                                    ExcSheet.Cells(ExcRow, 6) = dgvBuppinGyomuKeirekiData(CStr(12), i).FormattedValue
                                    ExcSheet.Cells(ExcRow, 7) = ",000円"
                                End If
                                'H列〜L列（契約締結年月）
                                strCellNendo = GetOutputCellData(i, 15)
                                ' The contract date comes from column "15" and is converted and
                                ' split into era, year and month as above.
                                strCellNendo = ConvertToDateFromNumShort(strCellNendo)
                                If IsDate2(strCellNendo) Then
                                    DChkDatum = CDate2(strCellNendo)
                                    ExcSheet.Cells(ExcRow, 8) = GetNengo(DChkDatum, False)
                                    ExcSheet.Cells(ExcRow, 9) = GetJpYear(DChkDatum)
                                    ExcSheet.Cells(ExcRow, 10) = "年"
                                    ExcSheet.Cells(ExcRow, 11) = Format(DChkDatum, "MM")
                                    ExcSheet.Cells(ExcRow, 12) = "月"
                                Else
                                    ExcSheet.Cells(ExcRow, 8) = "平成"
                                    ExcSheet.Cells(ExcRow, 9) = ""
                                    ExcSheet.Cells(ExcRow, 10) = "年"
                                    ExcSheet.Cells(ExcRow, 11) = ""
                                    ExcSheet.Cells(ExcRow, 12) = "月"
                                End If
                                ExcRow = ExcRow + 1
                                bExcelOutput = True
                            End If
                        End If
                    End If

                Next

            End With

            'Excel出力があった場合、罫線再設定、必要の無い行・列を削除
            If bExcelOutput = True Then

                ' ExcRow starts at 2 and grows by one per written row, so a value above 3 means at
                ' least two data rows exist.
                If ExcRow > 3 Then

                    '複数のデータを出力している場合

                    For j = 1 To 12

                        '罫線再構築
                        StartRange = ExcSheet.Cells(2, j)
                        ' Each pass covers columns j and j+1 over every data row. The pass for
                        ' column j+1 then redraws the shared column's edges, so the last pass's
                        ' settings win. At j=12 the range reaches column M.
                        EndRange = ExcSheet.Cells(ExcRow - 1, (j + 1))
                        WorkRange = ExcSheet.Range(StartRange, EndRange)

                        With WorkRange

                            ' The j=1 range spans every data row, so this single call sets all
                            ' data rows to the header's 26.25pt height.
                            If j = 1 Then .RowHeight = 26.25
                            .Borders(lcTop).LineStyle = 1
                            .Borders(lcBottom).LineStyle = 1
                            ' The edge choices make C–E, F–G and H–L read as single boxes. Their
                            ' first column gets a left line (style 2 for C), the inner columns get
                            ' none, and their last column gets a right line.
                            Select Case j
                                Case 3, 6, 8
                                    If j = 3 Then
                                        ' C's left edge uses style 2, which matches the header
                                        ' line set on B1's right edge.
                                        .Borders(lcLeft).LineStyle = 2
                                    Else
                                        .Borders(lcLeft).LineStyle = 1
                                    End If
                                    .Borders(lcRight).LineStyle = 0
                                ' These are the inner columns of the period and date groups, so
                                ' both of their side edges are cleared.
                                Case 4, 9, 10, 11
                                    .Borders(lcLeft).LineStyle = 0
                                    .Borders(lcRight).LineStyle = 0
                                ' E, G and L close the period, amount and date groups, so only
                                ' their right edge is drawn.
                                Case 5, 7, 12
                                    .Borders(lcLeft).LineStyle = 0
                                    .Borders(lcRight).LineStyle = 1
                                Case Else
                                    .Borders(lcLeft).LineStyle = 1
                                    .Borders(lcRight).LineStyle = 1
                            End Select
                            ' The inside lines are drawn after the side edges, so each data row is
                            ' separated by a line within the range.
                            .Borders(lcInsideH).LineStyle = 1
                            .Borders(lcInsideV).LineStyle = 1

                        End With
                        ' The three ranges are released and set to Nothing on every pass, so
                        ' Finally does not release them a second time.
                        If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                        WorkRange = Nothing
                        If Runtime.InteropServices.Marshal.IsComObject(EndRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(EndRange)
                        EndRange = Nothing
                        If Runtime.InteropServices.Marshal.IsComObject(StartRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(StartRange)
                        StartRange = Nothing

                    Next

                    ' Column M was touched only by the j=12 border pass and holds no data, so
                    ' deleting it leaves the table at A–L.
                    ExcSheet.Range("M:M").Delete()

                Else

                    '単一のデータを出力している場合

                    For j = 1 To 12

                        '罫線再構築
                        StartRange = ExcSheet.Cells(2, j)
                        ' With one data row, ExcRow-1 is 2, so rows 2–3 are used instead to keep
                        ' the range two rows tall. The empty row 3 is deleted afterwards.
                        EndRange = ExcSheet.Cells(3, (j + 1))
                        WorkRange = ExcSheet.Range(StartRange, EndRange)

                        With WorkRange

                            If j = 1 Then .RowHeight = 26.25
                            .Borders(lcTop).LineStyle = 1
                            .Borders(lcBottom).LineStyle = 1
                            Select Case j
                                Case 3, 6, 8
                                    If j = 3 Then
                                        .Borders(lcLeft).LineStyle = 2
                                    Else
                                        .Borders(lcLeft).LineStyle = 1
                                    End If
                                    .Borders(lcRight).LineStyle = 0
                                Case 4, 9, 10, 11
                                    .Borders(lcLeft).LineStyle = 0
                                    .Borders(lcRight).LineStyle = 0
                                Case 5, 7, 12
                                    .Borders(lcLeft).LineStyle = 0
                                    .Borders(lcRight).LineStyle = 1
                                Case Else
                                    .Borders(lcLeft).LineStyle = 1
                                    .Borders(lcRight).LineStyle = 1
                            End Select
                            .Borders(lcInsideH).LineStyle = 1
                            .Borders(lcInsideV).LineStyle = 1

                        End With
                        If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                        WorkRange = Nothing
                        If Runtime.InteropServices.Marshal.IsComObject(EndRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(EndRange)
                        EndRange = Nothing
                        If Runtime.InteropServices.Marshal.IsComObject(StartRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(StartRange)
                        StartRange = Nothing

                    Next

                    ' This removes the extra row used for the one-row border pass, so only the
                    ' header and the single data row remain.
                    ExcSheet.Range("3:3").Delete()
                    ExcSheet.Range("M:M").Delete()

                End If

                '横位置
                ExcSheet.Range("A:A").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  'A列発注者
                ExcSheet.Range("C:C").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '期間始まり
                ExcSheet.Range("D:D").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '期間〜
                ExcSheet.Range("E:E").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '期間終わり
                ExcSheet.Range("F:F").HorizontalAlignment = Excel.XlHAlign.xlHAlignRight   '契約金額百万
                ExcSheet.Range("G:G").HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft    '契約金額千
                ExcSheet.Range("H:H").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '契約締結年月元号
                ExcSheet.Range("I:I").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '契約締結年月年
                ExcSheet.Range("J:J").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '契約締結年月年
                ExcSheet.Range("K:K").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '契約締結年月月
                ExcSheet.Range("L:L").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter  '契約締結年月月
                ' The header row is centred after the column-wide settings, so F1 and G1 are
                ' centred rather than right- or left-aligned.
                ExcSheet.Range("A1:L1").HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                ' bCopy chooses between handing Excel to the user and using the sheet only to
                ' build clipboard text.
                If bCopy Then
                    '貼り付け用：データ行をタブ区切りでクリップボードへ
                    Dim sList As String = ""
                    ' Rows run from 2 to ExcRow-1. In the one-row case ExcRow is 3, so only row 2
                    ' is read, which is correct after row 3 was deleted.
                    For i = 2 To ExcRow - 1
                        For j = 1 To 12
                            ' Each cell's value is followed by a tab, and the twelfth by CRLF. Two
                            ' data rows give two lines of 12 tab-separated fields.
                            sList &= CStr(ExcSheet.Cells(i, j).Value) & If(j < 12, vbTab, vbCrLf)
                        Next
                    Next
                    ' The clipboard is filled before Excel quits, because the text is built from
                    ' the live sheet.
                    Clipboard.SetText(sList)
                    ' Alerts are turned off so Quit closes the unsaved workbook without a save
                    ' prompt.
                    ExcObj.DisplayAlerts = False
                    ExcObj.Quit()
                Else
                    'Excelを表示可能にする
                    ExcObj.Application.Visible = True
                End If

            Else

                ' No rows had their output flag set among the visible rows, so the blank workbook
                ' is discarded instead of being shown.
                MessageBox.Show("Excelに出力するデータがありませんでした。　", _
                                "Excel出力", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ExcObj.DisplayAlerts = False
                ExcObj.Quit()
                ' DisplayAlerts is restored to True just after Quit, when there is no data to
                ' show.
                ExcObj.DisplayAlerts = True

            End If

            'マウスポインタを元に戻す
            Cursor.Current = Cursors.Default

        Catch ex As Exception

            'マウスポインタを元に戻す
            Cursor.Current = Cursors.Default

            ' Any error ends the export with the cursor restored and a message. A hidden Excel is
            ' quit. Finally still releases the COM references.
            MessageBox.Show("Excel出力中にエラーが発生しました。　" & ex.Message, _
                            "Excel出力", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An exception may come before Excel exists, so ExcObj is checked before it is used.
            If ExcObj Is Nothing = False Then
                Try
                    ' Only a hidden Excel is quit. If the error came after Excel was shown, the
                    ' user keeps that window. The inner Try ignores failures while quitting.
                    If ExcObj.Visible = False Then
                        ExcObj.DisplayAlerts = False
                        ExcObj.Quit()
                    End If
                Catch
                End Try
            End If
            ' Exit Sub still passes through Finally, so the COM references are released on the
            ' error path as well.
            Exit Sub

        Finally

            ' References are released in reverse order of creation: ranges first, then the sheet,
            ' the workbook, the workbook collection, and finally the application.
            If EndRange Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(EndRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(EndRange)
                EndRange = Nothing
            End If

            If StartRange Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(StartRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(StartRange)
                StartRange = Nothing
            End If

            If WorkRange Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(WorkRange) Then Runtime.InteropServices.Marshal.ReleaseComObject(WorkRange)
                WorkRange = Nothing
            End If

            ' The sheet, workbook and collection are released without being set to Nothing. That
            ' is enough here, because they are locals that go out of scope when the method ends.
            If ExcSheet Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(ExcSheet) Then Runtime.InteropServices.Marshal.ReleaseComObject(ExcSheet)
            End If

            If ExcBook Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(ExcBook) Then Runtime.InteropServices.Marshal.ReleaseComObject(ExcBook)
            End If

            If ExcBooks Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(ExcBooks) Then Runtime.InteropServices.Marshal.ReleaseComObject(ExcBooks)
            End If

            ' The application object is released last, after every object obtained from it has
            ' been released.
            If ExcObj Is Nothing = False Then
                If Runtime.InteropServices.Marshal.IsComObject(ExcObj) Then Runtime.InteropServices.Marshal.ReleaseComObject(ExcObj)
            End If

        End Try

    End Sub

    '------------------------------------------------------------------------------------------------
    'ExcelOutput用セルデータ取得
    '------------------------------------------------------------------------------------------------
    Private Function GetOutputCellData(ByVal RowIndex As Integer, ByVal ColName As String) As String

        ' Any failure, such as a bad row index or no column with the given name, returns an empty
        ' string, so the export loop never stops on one cell.
        Try

            Dim outStr As String

            With dgvBuppinGyomuKeirekiData
                ' A missing value becomes "". A value that cannot convert to text, such as DBNull,
                ' throws inside Trim and is caught, which also gives an empty string.
                If .Rows(RowIndex).Cells(ColName).Value IsNot Nothing Then
                    outStr = Trim(.Rows(RowIndex).Cells(ColName).Value)
                Else
                    outStr = ""
                End If
                'まれに改行コードのキャリッジリターンが入っている場合があるので、チェック
                If outStr.IndexOf(VB.ControlChars.CrLf) >= 0 Then
                    ' CRLF pairs become a single LF, which Excel uses for line breaks within a
                    ' cell, so no stray CR is written. For example, "A"+CRLF+"B" becomes
                    ' "A"+LF+"B".
                    outStr = Replace(outStr, VB.ControlChars.CrLf, vbLf)
                End If

            End With

            Return outStr

        Catch ex As Exception

            ' The empty string on error matches the Nothing case, so callers cannot tell a missing
            ' cell from a failed lookup.
            Return String.Empty

        End Try

    End Function

#End Region

End Class

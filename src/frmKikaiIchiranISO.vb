''' <summary>
''' Dialog for editing two fixed grid rows, ISO9001 (row 0) and ISO14001 (row 1), read from and
''' written back to the shared record gKikaiIchiranISORec. The caller must set SetPrefCode before
''' the form loads, because Load builds the columns and row heights from PrefCode and then copies
''' the record into the cells. OK copies every cell back into the record and hides the form, while
''' Cancel only hides it. Grid events normalise the date cells and fill an empty partner date three
''' years away. Cut, copy, paste and delete move tab-separated text between the clipboard and a
''' rectangular range of cells, and any change after loading sets the flag read through GetEdit.
''' </summary>
Public Class frmKikaiIchiranISO

    ''' <summary>
    ''' Read by the column and row-height setup during Load, so it must be set through SetPrefCode
    ''' before the form is first shown; 45 and 43 are the only values given special handling.
    ''' </summary>
    Private PrefCode As Long '県名称コード
    ''' <summary>
    ''' True while Load fills the grid, so CellValueChanged ignores the changes the code makes
    ''' itself; it is cleared at the end of Load and also when Load fails.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Set by CellValueChanged on any change after loading and cleared only in Load.
    ''' </summary>
    Private bEdit As Boolean    '編集フラグ
    ''' <summary>
    ''' Text of a date cell when editing began; CellEndEdit puts it back when the new entry is not
    ''' accepted as a date. It is "" for non-date cells and for cells that held Nothing.
    ''' </summary>
    Private sOldDate As String '古い日付

    ''' <summary>
    ''' Title text shown in lblTitle, set in Load.
    ''' </summary>
    Private sDlgTitle As String '画面タイトル

    '列名
    Private Const sColNinsho As String = "ColNinsho"                '認証機関（認証範囲）列
    ''' <summary>
    ''' Each column constant is used as both the column Name and its DataPropertyName, and lookups
    ''' in this form go by these names rather than by position, because the set of text columns
    ''' differs by PrefCode.
    ''' </summary>
    Private Const sColOffice As String = "ColOffice"                '関連事業所列
    Private Const sColConstOffice As String = "ColConstOffice"      '建設業法上の営業所列
    Private Const sColGyoshu As String = "ColGyoshu"                '認証を受けた業種列
    Private Const sColValidStart As String = "ColValidStart"        '有効期間開始列
    ''' <summary>
    ''' Column that only shows the separator "～"; it cannot be edited, is skipped by Delete and
    ''' paste, and is never copied back to the record.
    ''' </summary>
    Private Const sColTo As String = "ColTo"                        '～列
    ''' <summary>
    ''' Its header text is painted across the start date and separator columns too, in CellPainting.
    ''' </summary>
    Private Const sColValidEnd As String = "ColValidEnd"            '有効期間終了列

    '県名称コード設定
    '引数:Data   = 設定する県名称コード
    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal Data As Long)
            ' Only stores the value; it takes effect when Load next builds the grid.
            PrefCode = Data
        End Set
    End Property

    '編集フラグを返す
    Public ReadOnly Property GetEdit() As Boolean
        Get
            ' Stays False unless a cell value changed after loading finished.
            GetEdit = bEdit
        End Get
    End Property

    '================================================================================
    '   機能：ロード処理
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '================================================================================
    Private Sub frmKikaiIchiranISO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure during setup shows the message in a warning box and leaves the form open
        ' with whatever was built so far.
        Try
            ' Set before the grid is filled so that the CellValueChanged events raised by
            ' LoadKikaiIchiranISOData do not mark the data as edited.
            bLoad = True
            bEdit = False
            sDlgTitle = "ISOの取得状況"

            ' Appends the text returned by mdlInputShinseisha.GetFileInfoString to the designer
            ' caption.
            Me.Text = Me.Text & mdlInputShinseisha.GetFileInfoString()

            '=== 初期設定 ===
            InitContMnu()              'コンテキストメニューの初期化

            '=== ﾃﾞｰﾀｸﾞﾘｯﾄﾞﾋﾞｭｰｺﾝﾄﾛｰﾙの初期化 ===
            InitDgvKikaiIchiranISOData()

            '=== タイトル設定 ===
            With lblTitle
                .Text = sDlgTitle
                ' Centres the label horizontally using integer division when it is narrower than
                ' the form; for an 800 px form and a 200 px label, Left = (800 - 200) \ 2 = 300. A
                ' label as wide as the form or wider is pinned at 20 px.
                If Me.Width > .Width Then
                    .Left = (Me.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                .Top = 25
                ' The backing panel takes the label's size and sits 5 px right of and below it, so
                ' it has to be placed after the label's final Left and Top are set.
                pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
            End With

            '=== ISOの取得状況の読込み ===
            LoadKikaiIchiranISOData()

            '=== フォーカスを解除する ===
            dgvKikaiIchiranISOData.CurrentCell = Nothing
            ' Cleared only after all rows and values exist; from here on every cell change marks
            ' the form as edited.
            bLoad = False

        Catch ex As Exception
            bLoad = False
            MessageBox.Show(ex.Message, "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    '================================================================================
    '   機能：OKボタンのクリックイベント処理
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '   備考：
    '================================================================================
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Copies both rows back into gKikaiIchiranISORec column by column; record fields whose
        ' column is absent from the current layout keep their previous values.
        Try
            Cursor.Current = Cursors.WaitCursor

            Dim i As Integer
            Dim j As Integer
            Dim sVal As String
            ' Row 0 maps to the ISO9001 fields and row 1 to the ISO14001 fields; Load adds exactly
            ' these two rows.
            For i = 0 To 1
                For j = 0 To dgvKikaiIchiranISOData.Columns.Count - 1
                    ' A cell that was never filled holds Nothing and is stored as an empty string;
                    ' other cell text is trimmed before storing.
                    If (dgvKikaiIchiranISOData.Rows(i).Cells(j).Value IsNot Nothing) Then
                        sVal = Trim(CStr(dgvKikaiIchiranISOData.Rows(i).Cells(j).Value))
                    Else
                        sVal = ""
                    End If

                    ' Matching on the column Name keeps this loop correct for both layouts built
                    ' in InitDgvKikaiIchiranISOData.
                    Select Case dgvKikaiIchiranISOData.Columns(j).Name
                        Case sColNinsho
                            If i = 0 Then
                                gKikaiIchiranISORec.sISO9001_Ninsho = sVal
                            Else
                                gKikaiIchiranISORec.sISO14001_Ninsho = sVal
                            End If

                        Case sColOffice
                            If i = 0 Then
                                gKikaiIchiranISORec.sISO9001_Office = sVal
                            Else
                                gKikaiIchiranISORec.sISO14001_Office = sVal
                            End If

                        Case sColConstOffice
                            If i = 0 Then
                                gKikaiIchiranISORec.sISO9001_ConstOffice = sVal
                            Else
                                gKikaiIchiranISORec.sISO14001_ConstOffice = sVal
                            End If

                        Case sColGyoshu
                            If i = 0 Then
                                gKikaiIchiranISORec.sISO9001_Gyoshu = sVal
                            Else
                                gKikaiIchiranISORec.sISO14001_Gyoshu = sVal
                            End If

                        Case sColValidStart
                            If i = 0 Then
                                ' A date is stored only when mdlInputDate.IsDate2 accepts the cell
                                ' text; otherwise the field gets Nothing, the default Date, which
                                ' LoadKikaiIchiranISOData treats as no date.
                                If mdlInputDate.IsDate2(sVal) Then
                                    gKikaiIchiranISORec.dISO9001_ValidStart = mdlInputDate.CDate2(sVal)
                                Else
                                    gKikaiIchiranISORec.dISO9001_ValidStart = Nothing
                                End If
                            Else
                                If mdlInputDate.IsDate2(sVal) Then
                                    gKikaiIchiranISORec.dISO14001_ValidStart = mdlInputDate.CDate2(sVal)
                                Else
                                    gKikaiIchiranISORec.dISO14001_ValidStart = Nothing
                                End If
                            End If

                        Case sColTo
                            '処理なし

                        Case sColValidEnd
                            If i = 0 Then
                                If mdlInputDate.IsDate2(sVal) Then
                                    gKikaiIchiranISORec.dISO9001_ValidEnd = mdlInputDate.CDate2(sVal)
                                Else
                                    gKikaiIchiranISORec.dISO9001_ValidEnd = Nothing
                                End If
                            Else
                                If mdlInputDate.IsDate2(sVal) Then
                                    gKikaiIchiranISORec.dISO14001_ValidEnd = mdlInputDate.CDate2(sVal)
                                Else
                                    gKikaiIchiranISORec.dISO14001_ValidEnd = Nothing
                                End If
                            End If

                    End Select
                Next
            Next

            ' Hiding rather than closing keeps the instance alive, so the caller can still read
            ' GetEdit and the updated record afterwards.
            Cursor.Current = Cursors.Default

            '=== フォームを隠す ===
            Me.Hide()
        Catch ex As Exception
            ' On an exception the form is not hidden, and the record may already hold some of the
            ' new values.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '================================================================================
    '   機能：キャンセルボタンのクリックイベント処理
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '   備考：
    '================================================================================
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        '=== フォームを隠す ===
        Me.Hide()
    End Sub

    '================================================================================
    '   機能：「切り取り」選択による切り取りを実行
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '   備考：
    '================================================================================
    Private Sub contMnuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuCut.Click
        ' The menu acts on the active control: a TextBox uses its own Cut, the grid uses dgvCut
        ' (copy, then clear), and any other control is ignored.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim tb As TextBox = CType(Me.ActiveControl, TextBox)
            tb.Cut()
        ElseIf TypeOf (Me.ActiveControl) Is DataGridView Then
            '切り取り
            dgvCut()
        End If
    End Sub

    '================================================================================
    '   機能：グリッド選択セル内容物を切り取り
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub dgvCut()
        '=== セルの内容物をコピー ===
        Call dgvCopy()

        '=== 選択セルの内容物を削除 ===
        Call dgvDelete()

    End Sub

    '================================================================================
    '   機能：「コピー」選択による選択範囲をクリップボードへコピー
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '   備考：
    '================================================================================
    Private Sub contMnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuCopy.Click
        ' Same dispatch as Cut, using TextBox.Copy or the grid text built by dgvCopy.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim tb As TextBox = CType(Me.ActiveControl, TextBox)
            tb.Copy()

        ElseIf TypeOf (Me.ActiveControl) Is DataGridView Then
            dgvCopy()
        End If
    End Sub

    '================================================================================
    '   機能：選択セル内容物をコピー
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub dgvCopy()
        '例外時処理
        On Error Resume Next

        '=== コピー ===
        Clipboard.SetDataObject(dgvGetClipboard())
        ' Reads the Text format back from the clipboard and sets it again as the clipboard object;
        ' On Error Resume Next keeps a clipboard failure in either call silent.
        Clipboard.SetDataObject(Clipboard.GetData(System.Windows.Forms.DataFormats.Text))

        '例外時処理を解除
        On Error GoTo 0

    End Sub

    '================================================================================
    '   機能：選択範囲をクリップボードにセット文字列取得
    '   引数：なし
    '   戻値：クリップボード文字列
    '   備考：
    '================================================================================
    Private Function dgvGetClipboard() As String
        ' Builds tab-separated text for the bounding rectangle of the selection, so every cell
        ' between the first and last selected rows and columns is included, whether selected or
        ' not. Rows end with CRLF, and a cell containing CRLF has it replaced by LF and is wrapped
        ' in double quotes, which dgvPaste reverses.
        Try
            Dim iFirstRowIndex As Integer  '選択範囲（始点行インデックス）
            Dim iLastRowIndex As Integer   '（終点行インデックス）
            Dim iFirstColIndex As Integer  '（始点列インデックス）
            Dim iLastColIndex As Integer   '（終点列インデックス）

            Dim i As Integer, j As Integer
            Dim sClip As String   'クリップボード
            Dim sVal As String    '一時文字列

            ' An empty selection returns an empty string before the cursor is changed.
            If dgvKikaiIchiranISOData.SelectedCells.Count <= 0 Then
                dgvGetClipboard = String.Empty
                Exit Function
            End If

            Cursor.Current = Cursors.WaitCursor

            sClip = ""

            '=== 行の選択範囲設定 ===
            CountSelectedRows(dgvKikaiIchiranISOData, iFirstRowIndex, iLastRowIndex)

            '=== 列の選択範囲設定 ===
            CountSelectedColumns(dgvKikaiIchiranISOData, iFirstColIndex, iLastColIndex)

            With dgvKikaiIchiranISOData
                '=== 選択範囲をコピー ===
                For i = iFirstRowIndex To iLastRowIndex
                    For j = iFirstColIndex To iLastColIndex
                        ' A cell holding Nothing becomes empty text, so every row still has one
                        ' field per column in the range.
                        If (.Rows(i).Cells(j).Value IsNot Nothing) Then
                            sVal = CStr(.Rows(i).Cells(j).Value)
                        Else
                            sVal = ""
                        End If
                        '改行が含まれている場合
                        If sVal.IndexOf(vbCrLf) >= 0 Then
                            ' Example: a value "A" CRLF "B" is written as a quote, A, LF, B and a
                            ' quote, so the line break no longer ends the clipboard row.
                            sVal = Replace(sVal, vbCrLf, vbLf)
                            sClip = sClip & """" & sVal & """" & vbTab
                        Else
                            sClip = sClip & sVal & vbTab
                        End If
                    Next
                    ' Drops the trailing tab by cutting at the last tab in the whole buffer, which
                    ' is always this row's final tab; a row "x<TAB>y<TAB>" becomes "x<TAB>y"
                    ' followed by CRLF.
                    sClip = Microsoft.VisualBasic.Left(sClip, sClip.LastIndexOf(vbTab)) & vbCrLf
                Next
            End With

            Cursor.Current = Cursors.Default

            '=== 関数戻り値セット ===
            dgvGetClipboard = sClip

        Catch Ex As Exception
            ' Any failure returns an empty string instead of partial text.
            Cursor.Current = Cursors.Default

            '=== 関数戻り値セット ===
            dgvGetClipboard = String.Empty
        End Try
    End Function

    '================================================================================
    '   機能：「貼り付け」選択に対する処理
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '================================================================================
    Private Sub contMnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuPaste.Click
        ' Same dispatch as Cut, using TextBox.Paste or dgvPaste for the grid.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim tb As TextBox = CType(Me.ActiveControl, TextBox)
            tb.Paste()

        ElseIf TypeOf (Me.ActiveControl) Is DataGridView Then
            dgvPaste()
        End If
    End Sub

    '================================================================================
    '   機能：選択範囲を貼り付け
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub dgvPaste()
        ' Pastes the clipboard text as a block anchored at the top-left cell of the current
        ' selection, not limited to the selection's size; rows and columns that would fall outside
        ' the grid are dropped.
        Try
            Dim i As Integer
            Dim j As Integer
            Dim rowIndex As Integer 'クリップボード上の行インデックス
            Dim colIndex As Integer 'クリップボード上の列インデックス

            Dim iSelEndRIdx As Integer  '選択範囲（終点行インデックス）
            Dim iSelStartRIdx As Integer   '（始点行インデックス）
            Dim iSelEndCIdx As Integer  '（終点列インデックス）
            Dim iSelStartCIdx As Integer   '（始点列インデックス）

            Dim sValue As String             '貼り付け値
            Dim vaClipLines As ArrayList     'クリップボード行リスト
            Dim vaClipColumn() As String     'クリップボード列リスト
            Dim vaClipColumns() As String    '貼り付け列リスト

            Cursor.Current = Cursors.WaitCursor

            vaClipLines = New ArrayList()

            '=== クリップボード内容を取得 ===
            vaClipColumn = Split(Clipboard.GetText, vbCrLf)
            For rowIndex = 0 To vaClipColumn.Length - 1
                ' The last split entry is skipped only when it is empty, which drops the piece
                ' left after a trailing CRLF; "a<TAB>b" CRLF splits into ["a<TAB>b", ""] and only
                ' one row is added.
                If rowIndex < vaClipColumn.Length - 1 OrElse Len(vaClipColumn(rowIndex)) > 0 Then
                    ' Each clipboard row becomes a string array of its tab-separated cells.
                    vaClipColumns = Split(vaClipColumn(rowIndex), vbTab)
                    vaClipLines.Add(vaClipColumns)
                End If
            Next

            With dgvKikaiIchiranISOData
                '=== 選択範囲に貼り付け ===
                '行の範囲設定
                CountSelectedRows(dgvKikaiIchiranISOData, iSelStartRIdx, iSelEndRIdx)

                '列の範囲設定
                CountSelectedColumns(dgvKikaiIchiranISOData, iSelStartCIdx, iSelEndCIdx)
                ' Clearing CurrentCell first takes the grid out of any cell edit before the start
                ' cell becomes current and values are written.
                .CurrentCell = Nothing

                .CurrentCell = dgvKikaiIchiranISOData(iSelStartCIdx, iSelStartRIdx)
                For rowIndex = 0 To vaClipLines.Count - 1
                    ' Stops at the last grid row; with two rows, a three-line clipboard pasted at
                    ' row 1 writes only its first line.
                    If (iSelStartRIdx + rowIndex) > .Rows.Count - 1 Then Exit For

                    vaClipColumns = CType(vaClipLines.Item((rowIndex)), String())
                    For colIndex = 0 To vaClipColumns.Length - 1
                        ' Clipboard cells beyond the last grid column are dropped.
                        If (iSelStartCIdx + colIndex) > .Columns.Count - 1 Then Exit For
                        sValue = vaClipColumns(colIndex).ToString()

                        'セル内改行が存在する場合
                        If sValue.IndexOf(Chr(10)) >= 0 Then
                            ' An LF inside a cell marks text quoted as dgvGetClipboard writes it;
                            ' LF is turned back into CRLF for the cell.
                            sValue = Replace(sValue, Chr(10), vbCrLf)
                            ' Quotes are stripped only when a line break was found and at least
                            ' two quotes exist: everything up to and including the first quote and
                            ' from the last quote on is removed, then doubled quotes become
                            ' single. A quote, A, CRLF, B and a quote becomes A CRLF B.
                            If sValue.IndexOf(Chr(34)) >= 0 AndAlso sValue.LastIndexOf(Chr(34)) > sValue.IndexOf(Chr(34)) Then
                                sValue = Microsoft.VisualBasic.Right(sValue, Len(sValue) - sValue.IndexOf(Chr(34)) - 1)
                                sValue = Microsoft.VisualBasic.Left(sValue, sValue.LastIndexOf(Chr(34)))
                                sValue = Replace(sValue, Chr(34) & Chr(34), Chr(34))
                            End If
                        End If

                        ' The target column decides the handling: date columns are normalised, the
                        ' separator column is left alone, and every other column takes the raw
                        ' text.
                        Select Case iSelStartCIdx + colIndex
                            Case (.Columns(sColValidStart).Index)
                                ' The cell gets ChangeJpDate's result even when IsDate2 rejects
                                ' it; only an accepted date can fill an empty partner date through
                                ' InputISOValidDate.
                                dgvKikaiIchiranISOData(iSelStartCIdx + colIndex, iSelStartRIdx + rowIndex).Value = mdlInputDate.ChangeJpDate(sValue)
                                If mdlInputDate.IsDate2(mdlInputDate.ChangeJpDate(sValue)) Then
                                    InputISOValidDate(dgvKikaiIchiranISOData, iSelStartCIdx + colIndex, iSelStartRIdx + rowIndex, mdlInputDate.CDate2(mdlInputDate.ChangeJpDate(sValue)))
                                End If

                            Case (.Columns(sColValidEnd).Index)
                                dgvKikaiIchiranISOData(iSelStartCIdx + colIndex, iSelStartRIdx + rowIndex).Value = mdlInputDate.ChangeJpDate(sValue)
                                If mdlInputDate.IsDate2(mdlInputDate.ChangeJpDate(sValue)) Then
                                    InputISOValidDate(dgvKikaiIchiranISOData, iSelStartCIdx + colIndex, iSelStartRIdx + rowIndex, mdlInputDate.CDate2(mdlInputDate.ChangeJpDate(sValue)))
                                End If

                            ' Text pasted onto the "～" column is discarded, so that column's
                            ' content stays as Load set it.
                            Case (.Columns(sColTo).Index)
                                '処理なし

                            Case Else
                                dgvKikaiIchiranISOData(iSelStartCIdx + colIndex, iSelStartRIdx + rowIndex).Value = sValue

                        End Select

                        ' Each target cell, including a skipped separator cell, is added to the
                        ' selection, so the pasted block ends up selected alongside the earlier
                        ' selection.
                        dgvKikaiIchiranISOData(iSelStartCIdx + colIndex, iSelStartRIdx + rowIndex).Selected = True
                    Next
                Next

            End With

            Cursor.Current = Cursors.Default

        Catch Ex As Exception
            ' Errors are ignored; cells written before the failure keep their new values.
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    '================================================================================
    '   機能：「削除」選択による選択範囲を削除
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '   備考：
    '================================================================================
    Private Sub contMnuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuDelete.Click
        ' For a TextBox only the selected text is removed.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim tb As TextBox = CType(Me.ActiveControl, TextBox)
            tb.SelectedText = ""

        ElseIf TypeOf (Me.ActiveControl) Is DataGridView Then
            dgvDelete()
        End If

    End Sub

    '================================================================================
    '   機能：グリッド選択セルの内容物を削除
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub dgvDelete()
        ' Clears every selected cell to String.Empty except those in the "～" column, which keeps
        ' its separator; used by Cut, the Delete menu, and the Delete and Backspace keys.
        Try
            Dim cel As DataGridViewCell

            Cursor.Current = Cursors.WaitCursor

            '=== 選択セル内容物を削除 ===
            For Each cel In dgvKikaiIchiranISOData.SelectedCells

                If cel.ColumnIndex <> dgvKikaiIchiranISOData.Columns(sColTo).Index Then  '～は対象外とする
                    cel.Value = String.Empty
                End If
            Next cel

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '================================================================================
    '   機能：「すべて選択」選択による全選択処理
    '   引数：sender    = コントロールを表すコンポジット
    '         e         = イベント
    '   備考：
    '================================================================================
    Private Sub contMnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles contMnuSelectAll.Click
        ' For the grid every cell is selected, the separator column included; a later Delete still
        ' skips that column.
        If TypeOf (Me.ActiveControl) Is TextBox Then
            Dim tb As TextBox = CType(Me.ActiveControl, TextBox)
            tb.SelectAll()

        ElseIf TypeOf (Me.ActiveControl) Is DataGridView Then
            '選択
            dgvKikaiIchiranISOData.SelectAll()

        End If
    End Sub

    '================================================================================
    '   機能：コンテキストメニューの初期化
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub InitContMnu()
        ' Images are looked up by key in frmIcon.imglstMain256; any failure leaves the menu items
        ' without images, and Select All gets no image here.
        Try
            With frmIcon.imglstMain256
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")

            End With

        Catch ex As Exception

        End Try

    End Sub

    '================================================================================
    '   機能：ｶｽﾀﾑﾃﾞｰﾀｸﾞﾘｯﾄﾞﾋﾞｭｰコントロールの初期化
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub InitDgvKikaiIchiranISOData()
        ' Defines the columns in display order; the rows are added later by
        ' LoadKikaiIchiranISOData, which needs these columns to exist.
        Try
            Dim col As DataGridViewTextBoxColumn
            Cursor.Current = Cursors.WaitCursor

            With dgvKikaiIchiranISOData
                .AutoGenerateColumns = False
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                ' Fixed 50 px header height; the corner fill in CellPainting uses
                ' ColumnHeadersHeight.
                .ColumnHeadersHeight = 50

                ' Users cannot add or delete rows, so the grid keeps the two rows
                ' LoadKikaiIchiranISOData adds and the OK loop expects.
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False

                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                ' Fixed 110 px row header width holds the ISO labels drawn in CellPainting and
                ' also bounds the corner area painted there.
                .RowHeadersWidth = 110

                ' With header visual styles off, headers use their cell style colours, which
                ' CellPainting fills explicitly.
                .EnableHeadersVisualStyles = False
                .GridColor = System.Drawing.Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                ' The grid's built-in copy leaves header text out; the context menu copy goes
                ' through dgvGetClipboard instead.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                '認証機関、関連事業所、建設業法上の営業所、認証を受けた業種
                If PrefCode = 45 Then
                    ' With PrefCode 45 the text part is a single wide 認証を受けた業種 column; other codes
                    ' get three text columns instead, so code that handles text columns must not
                    ' assume any particular one of the four exists.
                    col = New DataGridViewTextBoxColumn
                    With col
                        .DataPropertyName = sColGyoshu
                        .Name = sColGyoshu
                        .HeaderText = "認証を受けた業種"
                        .Width = 300
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ' Wrapping lets long text fill the tall rows set in
                        ' LoadKikaiIchiranISOData.
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    End With
                    .Columns.Add(col)
                Else
                    col = New DataGridViewTextBoxColumn
                    With col
                        .DataPropertyName = sColNinsho
                        .Name = sColNinsho
                        ' Only this column's header text depends on PrefCode 43; its Name stays
                        ' sColNinsho either way, as do the record fields it maps to.
                        If PrefCode = 43 Then
                            .HeaderText = "認証機関"
                        Else
                            .HeaderText = "認証範囲"
                        End If
                        .Width = 180
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    End With
                    .Columns.Add(col)

                    col = New DataGridViewTextBoxColumn
                    With col
                        .DataPropertyName = sColOffice
                        .Name = sColOffice
                        .HeaderText = "関連事業所"
                        .Width = 130
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    End With
                    .Columns.Add(col)

                    col = New DataGridViewTextBoxColumn
                    With col
                        .DataPropertyName = sColConstOffice
                        .Name = sColConstOffice
                        .HeaderText = "建設業法上の営業所"
                        .Width = 160
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                    End With
                    .Columns.Add(col)
                End If

                '有効期間
                col = New DataGridViewTextBoxColumn
                ' The three date-range columns follow in both layouts, each with a fixed width so
                ' that the spanning header drawn in CellPainting matches their combined width.
                With col
                    .DataPropertyName = sColValidStart
                    .Name = sColValidStart
                    ' Blank header; the 有効期間 header of the end column is painted across this
                    ' column as well.
                    .HeaderText = ""
                    .Width = 150
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End With
                .Columns.Add(col)
                .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

                '～
                col = New DataGridViewTextBoxColumn
                With col
                    .DataPropertyName = sColTo
                    .Name = sColTo
                    .HeaderText = ""
                    ' These 25 px are part of the span added to the end column's header in
                    ' CellPainting.
                    .Width = 25
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End With
                .Columns.Add(col)
                .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

                '有効期間
                col = New DataGridViewTextBoxColumn
                With col
                    .DataPropertyName = sColValidEnd
                    .Name = sColValidEnd
                    .HeaderText = "有効期間"
                    .Width = 150
                    .SortMode = DataGridViewColumnSortMode.NotSortable
                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                End With
                .Columns.Add(col)
                .Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False

            End With

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '================================================================================
    '   機能：セル描画
    '   引数：sender= DataGridView
    '   　　　CellPainting= セル情報
    '   備考：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvKikaiIchiranISOData.CellPainting
        ' Paints two kinds of header cell itself: column headers (row -1), where the end-date
        ' header is stretched left over the start and separator columns, and row headers (column
        ' -1), which get fixed ISO labels. Every other cell keeps default painting.
        Dim sValue As String
        If (e.ColumnIndex >= 0 And e.RowIndex < 0) Then

            Dim backBrush As System.Drawing.Brush
            Dim rc As System.Drawing.Rectangle
            rc = New System.Drawing.Rectangle
            backBrush = New System.Drawing.SolidBrush(e.CellStyle.BackColor)

            Try
                ' Default painting draws the borders and background first, and the text area is
                ' then painted over.
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                Dim newRec As System.Drawing.Rectangle = e.CellBounds
                Dim iWidth As Integer
                If dgvKikaiIchiranISOData.Columns(sColValidEnd).Index = e.ColumnIndex Then
                    ' With the widths set in InitDgvKikaiIchiranISOData, iWidth = 150 + 25 = 175,
                    ' so the rectangle starts 175 px left of the end header and is 175 px wider,
                    ' covering all three date columns minus a 1 px inset on each side.
                    iWidth = dgvKikaiIchiranISOData.Columns(sColValidStart).Width + dgvKikaiIchiranISOData.Columns(sColTo).Width
                    rc = New Rectangle(newRec.X + 1 - iWidth, newRec.Y + 2, newRec.Width - 2 + iWidth, newRec.Height - 4)

                    If (e.Value IsNot Nothing) Then
                        sValue = CStr(e.Value)
                    Else
                        sValue = ""
                    End If
                Else
                    ' Other headers are inset by 1 px horizontally and 2 px vertically, so the
                    ' black grid lines drawn by Paint stay visible.
                    rc = New Rectangle(newRec.X + 1, newRec.Y + 2, newRec.Width - 2, newRec.Height - 4)

                    If (e.Value IsNot Nothing) Then
                        sValue = CStr(e.Value)
                    Else
                        sValue = ""
                    End If
                End If

                ' Filling with the header back colour wipes the default text, and for the end
                ' header whatever lies under the span, before the value is centred.
                e.Graphics.FillRectangle(backBrush, rc)

                If Len(sValue) > 0 Then
                    TextRenderer.DrawText(e.Graphics, sValue, e.CellStyle.Font, rc, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End If

                ' Handled stops the grid from painting this header again over the custom drawing.
                e.Handled = True
            Catch ex As Exception
            Finally
                ' The brush is created on each paint call and disposed in Finally even if drawing
                ' throws; drawing errors themselves are ignored.
                backBrush.Dispose()
            End Try
        End If
        If (e.ColumnIndex < 0 And e.RowIndex >= 0) Then

            Dim backBrush As System.Drawing.Brush
            backBrush = New System.Drawing.SolidBrush(e.CellStyle.BackColor)

            Try
                e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

                Dim newRec As System.Drawing.Rectangle = e.CellBounds
                ' Shrinks the text area by 2 px on every side.
                newRec.Inflate(-2, -2)

                ' Labels are fixed by row position; any row beyond the second would get an empty
                ' label.
                If e.RowIndex = 0 Then
                    sValue = "ISO9001"
                ElseIf e.RowIndex = 1 Then
                    sValue = "ISO14001"
                Else
                    sValue = ""
                End If

                TextRenderer.DrawText(e.Graphics, sValue, e.CellStyle.Font, _
                                      newRec, e.CellStyle.ForeColor, _
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                ' While the first row header is painted, the top-left corner area (grid
                ' coordinates from (2, 2)) is filled with the header back colour, hiding whatever
                ' default painting drew there.
                If e.RowIndex = 0 Then
                    Dim rc As System.Drawing.Rectangle
                    rc = New Rectangle(2, 2, dgvKikaiIchiranISOData.RowHeadersWidth - 2, dgvKikaiIchiranISOData.ColumnHeadersHeight - 2)
                    e.Graphics.FillRectangle(backBrush, rc)
                End If

                e.Handled = True
            Catch ex As Exception
            Finally
                backBrush.Dispose()
            End Try

        End If
    End Sub

    '================================================================================
    '   機能：セル選択されたときに実行するイベント処理
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranISOData.CellEnter
        ' Switches the grid's IME mode by column: hiragana input for the text columns, off for the
        ' two date columns and disabled for the separator column.
        Try
            Dim dgv As DataGridView
            dgv = CType(sender, DataGridView)
            With dgv
                ' Column names not listed leave the IME mode unchanged.
                Select Case .Columns(e.ColumnIndex).Name
                    Case sColNinsho
                        .ImeMode = Windows.Forms.ImeMode.Hiragana

                    Case sColOffice
                        .ImeMode = Windows.Forms.ImeMode.Hiragana

                    Case sColConstOffice
                        .ImeMode = Windows.Forms.ImeMode.Hiragana

                    Case sColGyoshu
                        .ImeMode = Windows.Forms.ImeMode.Hiragana

                    Case sColValidStart
                        .ImeMode = Windows.Forms.ImeMode.Off

                    Case sColTo
                        .ImeMode = Windows.Forms.ImeMode.Disable

                    Case sColValidEnd
                        .ImeMode = Windows.Forms.ImeMode.Off

                End Select
            End With
        Catch ex As Exception
        End Try
    End Sub

    '================================================================================
    '   機能：セル変更時処理(編集可能になる時)
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvKikaiIchiranISOData.CellBeginEdit
        ' Saves the pre-edit text of a date cell so CellEndEdit can restore it.
        Try
            Dim dgv As DataGridView
            dgv = CType(sender, DataGridView)
            If CType(sender, DataGridView).Columns(e.ColumnIndex).Name = sColTo Then
                ' Cancelling here keeps the "～" cell read-only while the other columns stay
                ' editable.
                e.Cancel = True
                Exit Sub
            End If
            ' Reset before every edit, so a date cell that held Nothing restores to "" and a value
            ' saved for another cell is never reused.
            sOldDate = ""
            With dgv
                '変更前の文字列を保持
                If dgv(.Columns(e.ColumnIndex).Name, e.RowIndex).Value IsNot Nothing Then
                    If (CType(sender, DataGridView).Columns(e.ColumnIndex).Name = sColValidStart Or _
                        CType(sender, DataGridView).Columns(e.ColumnIndex).Name = sColValidEnd) Then
                        sOldDate = CStr(dgv(.Columns(e.ColumnIndex).Name, e.RowIndex).Value)
                        Exit Sub
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    '================================================================================
    '   機能：セル変更完了時処理
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranISOData.CellEndEdit
        ' After a date cell is edited, non-empty text is normalised by mdlInputDate.ChangeJpDate;
        ' if IsDate2 accepts the result, it replaces the typed text and may fill the partner date,
        ' otherwise the text saved in sOldDate is put back.
        Try
            Dim dgv As DataGridView
            dgv = CType(sender, DataGridView)

            With dgv
                ' Nothing or empty text is left as entered, so clearing a date is accepted and
                ' does not touch the partner date.
                If (.Item(.Columns(e.ColumnIndex).Name, e.RowIndex).Value IsNot Nothing) Then
                    If (CType(sender, DataGridView).Columns(e.ColumnIndex).Name = sColValidStart Or _
                        CType(sender, DataGridView).Columns(e.ColumnIndex).Name = sColValidEnd) AndAlso _
                        Len(.Item(.Columns(e.ColumnIndex).Name, e.RowIndex).Value) > 0 Then
                        '日付変換
                        Dim sVal As String
                        sVal = mdlInputDate.ChangeJpDate(CStr(.Item(.Columns(e.ColumnIndex).Name, e.RowIndex).Value))
                        If (mdlInputDate.IsDate2(sVal)) Then
                            .Item(.Columns(e.ColumnIndex).Name, e.RowIndex).Value = sVal
                            ' InputISOValidDate fills the other date of the same row only when
                            ' that one is still empty.
                            InputISOValidDate(dgv, e.ColumnIndex, e.RowIndex, mdlInputDate.CDate2(sVal))
                        Else
                            ' Example: typing text that IsDate2 rejects into a cell that held a
                            ' date puts that previous date back.
                            .Item(.Columns(e.ColumnIndex).Name, e.RowIndex).Value = sOldDate
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    '================================================================================
    '   機能：オブジェクトからフォーカスが離れる直前の処理
    '   引数：sender= DataGridView
    '         e      = イベント情報
    '   戻値：
    '   備考：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKikaiIchiranISOData.Leave
        ' Leaving the grid commits any open cell edit and clears the current cell, so CellEndEdit
        ' runs and no cell stays highlighted while another control has focus.
        Try
            Dim dgv As DataGridView
            dgv = CType(sender, DataGridView)
            If (dgv.CurrentCell IsNot Nothing) Then
                'フォーカスの解除
                dgv.EndEdit()

                dgv.CurrentCell = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub


    '================================================================================
    '   機能：セル編集中Deleteキー対応
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '   備考：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvKikaiIchiranISOData.KeyDown
        ' Enter without Shift goes to EnterKeyDown, Delete clears the selected cells, and
        ' Backspace clears them and then starts editing; each case returns at once, leaving every
        ' other key to the grid.
        Try
            If e.Shift = False And e.KeyCode = Keys.Enter Then
                EnterKeyDown(e)
                Exit Sub
            End If

            If e.KeyCode = Keys.Delete Then
                '削除
                dgvDelete()
                Exit Sub
            End If

            ' BeginEdit(True) selects all text of the current cell, which has just been cleared.
            If e.KeyCode = Keys.Back Then
                '削除
                dgvDelete()
                '編集状態にする
                dgvKikaiIchiranISOData.BeginEdit(True)
                Exit Sub
            End If

        Catch ex As Exception
        End Try
    End Sub

    '================================================================================
    '   機能：セル変更コントロール表示イベント
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvKikaiIchiranISOData.EditingControlShowing
        ' The grid reuses its text editing control, so the handler is removed before it is added;
        ' this keeps exactly one PreviewKeyDown subscription however many cells are edited.
        Try
            Dim dgv As DataGridView
            dgv = CType(sender, DataGridView)

            If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then
                Dim tb As DataGridViewTextBoxEditingControl = _
                  CType(e.Control, DataGridViewTextBoxEditingControl)

                '既定のイベントハンドラを削除する
                RemoveHandler tb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
                '新しいイベントハンドラを追加する
                AddHandler tb.PreviewKeyDown, AddressOf dgvEditingControl_PreviewKeyDown
            End If
        Catch ex As Exception
        End Try
    End Sub

    '================================================================================
    '   機能：セル変更コントロール表示イベント
    '   引数：sender = DataGridView
    '   　　　e = セル情報
    '   戻値：
    '   備考：キープレスイベントハンドラ
    '================================================================================
    Private Sub dgvEditingControl_PreviewKeyDown(ByVal sender As Object, _
    ByVal e As PreviewKeyDownEventArgs)
        ' While a cell is being edited, Enter without Shift also queues a Tab and, except on the
        ' last row, an Up key; together they move the current cell one column right, the Up
        ' undoing the downward move Enter makes on the other rows.
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            SendKeys.Send("{Tab}")
            With dgvKikaiIchiranISOData
                If .CurrentCell.RowIndex <> .Rows.Count - 1 Then
                    SendKeys.Send("{Up}")
                End If
            End With
        End If
    End Sub

    '================================================================================
    '   機能：セル変更時処理
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranISOData.CellClick
        ' A click on a header (index -1) ends any open cell edit; clicks on ordinary cells need
        ' nothing extra.
        If (e.ColumnIndex < 0 OrElse e.RowIndex < 0) Then
            '編集終了
            dgvKikaiIchiranISOData.EndEdit()
            Exit Sub
        End If
    End Sub

    '================================================================================
    '   機能：セルダブルクリック
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKikaiIchiranISOData.CellDoubleClick
        ' Double-clicking a date cell opens mdlInputDate.SelectDate with the current text and
        ' stores its result after ChangeJpDate.
        Try
            Dim dgv As DataGridView
            dgv = CType(sender, DataGridView)
            ' Header double-clicks are ignored.
            If (e.ColumnIndex < 0 OrElse e.RowIndex < 0) Then
                Exit Sub
            End If

            ' A cell styled with SystemColors.AppWorkspace is skipped entirely.
            If dgv(e.ColumnIndex, e.RowIndex).Style.BackColor = SystemColors.AppWorkspace Then
                Exit Sub
            End If

            If dgv.Columns(e.ColumnIndex).Name = sColValidStart Or _
                dgv.Columns(e.ColumnIndex).Name = sColValidEnd Then
                With dgv(e.ColumnIndex, e.RowIndex)
                    .Value = mdlInputDate.ChangeJpDate( _
                        mdlInputDate.SelectDate(CStr(dgv(e.ColumnIndex, e.RowIndex).Value), 0, 0, 0, False))
                    ' An accepted date may fill an empty partner date in the same row, as in
                    ' CellEndEdit.
                    If (mdlInputDate.IsDate2(dgv(e.ColumnIndex, e.RowIndex).Value)) Then
                        InputISOValidDate(dgv, e.ColumnIndex, e.RowIndex, _
                                          mdlInputDate.CDate2(dgv(e.ColumnIndex, e.RowIndex).Value))
                    End If
                    '編集終了
                    dgvKikaiIchiranISOData.RefreshEdit()
                    ' RefreshEdit first makes an open editing control show the new value, so
                    ' EndEdit then commits it instead of the text that was being typed.
                    dgvKikaiIchiranISOData.EndEdit()
                End With
                Exit Sub
            End If

        Catch ex As Exception
        End Try
    End Sub

    '================================================================================
    '   機能：セル変更時処理
    '   引数：sender= DataGridView
    '   　　　e= セル情報
    '   戻値：
    '================================================================================
    Private Sub dgvKikaiIchiranISOData_CellValueChanged(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
                                Handles dgvKikaiIchiranISOData.CellValueChanged
        ' Changes made while Load fills the grid are ignored; any later change, including those
        ' from paste, delete or date normalisation, sets bEdit.
        If bLoad = True Then Exit Sub
        bEdit = True
    End Sub

    '================================================================================
    '   機能：登録情報の読込み
    '   引数：なし
    '   備考：
    '================================================================================
    Private Sub LoadKikaiIchiranISOData()
        ' Adds the two rows and copies gKikaiIchiranISORec into them by column name.
        Try
            Dim i As Integer
            Dim j As Integer


            Cursor.Current = Cursors.WaitCursor

            ' Exactly two rows: row 0 for ISO9001 and row 1 for ISO14001, matching the row header
            ' labels and the OK loop.
            For i = 0 To 1
                dgvKikaiIchiranISOData.Rows.Add()

                ' Rows are 50 px high for PrefCode 45 and 255 px for every other code.
                If PrefCode = 45 Then
                    dgvKikaiIchiranISOData.Rows(dgvKikaiIchiranISOData.Rows.Count - 1).Height = 50
                Else
                    dgvKikaiIchiranISOData.Rows(dgvKikaiIchiranISOData.Rows.Count - 1).Height = 255
                End If

                ' The separator text is written only here; Delete, paste and CellBeginEdit all
                ' leave it in place.
                dgvKikaiIchiranISOData(sColTo, dgvKikaiIchiranISOData.Rows.Count - 1).Value = "～"
            Next

            For i = 0 To 1
                For j = 0 To dgvKikaiIchiranISOData.Columns.Count - 1
                    ' Record fields without a matching column in the current layout are not shown,
                    ' and OK leaves them unchanged.
                    Select Case dgvKikaiIchiranISOData.Columns(j).Name
                        Case sColNinsho
                            If i = 0 Then
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO9001_Ninsho
                            Else
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO14001_Ninsho
                            End If

                        Case sColOffice
                            If i = 0 Then
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO9001_Office
                            Else
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO14001_Office
                            End If

                        Case sColConstOffice
                            If i = 0 Then
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO9001_ConstOffice
                            Else
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO14001_ConstOffice
                            End If

                        Case sColGyoshu
                            If i = 0 Then
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO9001_Gyoshu
                            Else
                                dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = gKikaiIchiranISORec.sISO14001_Gyoshu
                            End If

                        Case sColValidStart
                            If i = 0 Then
                                ' A date field equal to Nothing, the default Date, means no date
                                ' and leaves the cell empty; any other date is passed through CStr
                                ' and mdlInputDate.ConvertToDateFromNum for display.
                                If gKikaiIchiranISORec.dISO9001_ValidStart <> Nothing Then
                                    dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = mdlInputDate.ConvertToDateFromNum(CStr(gKikaiIchiranISORec.dISO9001_ValidStart), False, False, False)
                                End If
                            Else
                                If gKikaiIchiranISORec.dISO14001_ValidStart <> Nothing Then
                                    dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = mdlInputDate.ConvertToDateFromNum(CStr(gKikaiIchiranISORec.dISO14001_ValidStart), False, False, False)
                                End If
                            End If

                        Case sColTo
                            '処理なし

                        Case sColValidEnd
                            If i = 0 Then
                                If gKikaiIchiranISORec.dISO9001_ValidEnd <> Nothing Then
                                    dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = mdlInputDate.ConvertToDateFromNum(CStr(gKikaiIchiranISORec.dISO9001_ValidEnd), False, False, False)
                                End If
                            Else
                                If gKikaiIchiranISORec.dISO14001_ValidEnd <> Nothing Then
                                    dgvKikaiIchiranISOData.Rows(i).Cells(j).Value = mdlInputDate.ConvertToDateFromNum(CStr(gKikaiIchiranISORec.dISO14001_ValidEnd), False, False, False)
                                End If
                            End If

                    End Select
                Next
            Next

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Failures are ignored and the grid keeps whatever rows and values were already set.
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    '================================================================================
    '   機能：ISOの取得状況　有効期間入力
    '   引数：dgv         = DataGridView
    '         ColumnIndex = 入力された列インデックス
    '         RowIndex    = 入力された行インデックス
    '         dValid      = 入力された日付
    '   備考：
    '================================================================================
    Private Sub InputISOValidDate(ByRef dgv As DataGridView, ByVal ColumnIndex As Integer, _
                                  ByVal RowIndex As Integer, ByVal dValid As Date)
        ' Fills the other end of a row's validity period when only one end is known, assuming a
        ' three-year period; a partner cell that already holds text is never overwritten.
        Try
            With dgv
                ' Len of Nothing is 0, so a partner cell that was never filled counts as empty.
                If .Columns(ColumnIndex).Name = sColValidStart And _
                    Len(.Item(sColValidEnd, RowIndex).Value) <= 0 Then
                    Dim tmpDate As Date
                    ' End = start + 3 years - 1 day: a start on the 1st of a month in year Y gives
                    ' the last day of the previous month in year Y + 3.
                    tmpDate = DateAdd(DateInterval.Year, 3, dValid)
                    tmpDate = DateAdd(DateInterval.Day, -1, tmpDate)
                    ' The new end date is stored as ChangeJpDate text, the same form used for
                    ' typed dates.
                    .Item(sColValidEnd, RowIndex).Value = mdlInputDate.ChangeJpDate(CStr(tmpDate))
                ElseIf .Columns(ColumnIndex).Name = sColValidEnd And _
                    Len(.Item(sColValidStart, RowIndex).Value) <= 0 Then
                    Dim tmpDate As Date
                    ' Start = end - 3 years + 1 day: an end on the last day of March in year Y
                    ' gives the 1st of April in year Y - 3.
                    tmpDate = DateAdd(DateInterval.Year, -3, dValid)
                    tmpDate = DateAdd(DateInterval.Day, 1, tmpDate)
                    ' The new start date is stored as ChangeJpDate text, like the end date above.
                    .Item(sColValidStart, RowIndex).Value = mdlInputDate.ChangeJpDate(CStr(tmpDate))
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub
End Class

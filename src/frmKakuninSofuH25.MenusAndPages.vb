' Drives the paged editing sheet of the form: moving a sub-office entry down the list, reloading
' office data from the master, copying shared fields from the previous page, inserting, appending
' and deleting pages, moving between pages, and the file and edit menus. Each page is one element
' of the EigyoshoData array inside either ShuEigyoshoRec or the JuEigyoshoRec entry picked by
' lstJuEigyosho, and rdoEditShuEigyosho decides which of the two a handler works on. CurrentPage
' is 1-based, so the record shown is EigyoshoData(CurrentPage - 1), and CurrentMaxPage is reset to
' that array's length whenever pages are added, removed or reloaded. Before changing the page or
' the data under the sheet, handlers usually store the sheet into the record through
' SaveEditingShuEigyoshoData or SaveEditingJuEigyoshoData, then repaint with
' ShowSelectedEigyoshoData and refresh the menus. Handlers that change data set bEdit, so that
' print and preview offer to save first.
Option Strict On
Option Explicit On

Imports ADODB
Imports System.Runtime.InteropServices
Partial Public Class frmKakuninSofuH25
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper limit on pages per record: InsertPage and AddPage refuse to grow the array once
    ''' CurrentMaxPage reaches it, so neither can take a record past 9999 pages.
    ''' </summary>
    Private Const DefMaxPage As Integer = 9999

#Region "データ入力関数"

    '------------------------------------------------------------------------------------
    ' 機能      : 下に移動ボタンをクリック
    '
    ' 返り値    : なし
    '
    ' 機能説明  : リスト内の選択中アイテムを下に移動する
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnDown.Click

        Dim i As Integer
        Dim SelectedIndex As Integer
        Dim tmpEigyoData As EigyoshoDataArry
        Dim tmpText As String
        Dim StorePos As System.Drawing.Point

        Try
            'カーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            ' CurrentPage is kept in i and put back after the selection moves, so the sheet stays
            ' on the page being edited whatever the selection change does to CurrentPage. The
            ' sheet is saved into the record first, so the swap carries its edits with it.
            i = CurrentPage
            '編集中だったページデータを退避
            Call SaveEditingJuEigyoshoData(lstJuEigyosho.SelectedIndex, CurrentPage - 1)

            '表示されているスクロール位置を退避
            StorePos = New System.Drawing.Point(splContBase.Panel2.AutoScrollPosition.X, splContBase.Panel2.AutoScrollPosition.Y)

            With lstJuEigyosho
                SelectedIndex = .SelectedIndex

                ' The last entry cannot move down, and nothing is swapped when there is no
                ' selection; with 4 entries only indices 0 to 2 pass, and index 2 swaps with 3.
                If SelectedIndex > -1 And SelectedIndex < (.Items.Count - 1) Then


                    'ここでは一件目(SelectedIndex)と、一件下(SelectedIndex + 1)のデータを入れ替える
                    'データを入れ替える
                    Call CopyEigyoshoDataArry(JuEigyoshoRec(SelectedIndex), tmpEigyoData)
                    ' Three-way swap through tmpEigyoData: the selected record is parked in the
                    ' temporary, the lower one is copied up, and the parked one is copied down, so
                    ' both records keep all of their pages.
                    Call CopyEigyoshoDataArry(JuEigyoshoRec(SelectedIndex + 1), JuEigyoshoRec(SelectedIndex))
                    Call CopyEigyoshoDataArry(tmpEigyoData, JuEigyoshoRec(SelectedIndex + 1))

                    'リストボックスの方も修正する
                    tmpText = CType((.Items(SelectedIndex + 1)), String)
                    ' The list text is swapped the same way, so each line keeps matching the
                    ' record at its index.
                    .Items(SelectedIndex + 1) = .Items(SelectedIndex)
                    .Items(SelectedIndex) = tmpText

                    ' The sheet already belongs to the moved record, now one row down, so the
                    ' selection change must not save it back into SelectedIndex.
                    iEditingIndex = SelectedIndex + 1
                    .SelectedIndex = SelectedIndex + 1

                End If
            End With
            ' Restores the saved page; what is shown next is that page of the moved record, which
            ' now sits at the new selected index.
            CurrentPage = i


            'データを表示
            Call ShowSelectedEigyoshoData(JuEigyoshoRec(lstJuEigyosho.SelectedIndex).EigyoshoData(CurrentPage - 1))


            ' AutoScrollPosition reads back as negative offsets but must be set with positive
            ' ones, so the stored values are negated; a panel scrolled 120 pixels down reads -120
            ' and is restored with 120.
            splContBase.Panel2.AutoScrollPosition = New System.Drawing.Point(-1 * StorePos.X, -1 * StorePos.Y)

            ' Menus are refreshed and the form repainted after the move, and bEdit then marks the
            ' data as changed for the print and preview prompts.
            Call SetViewFuncStatus(False)
            Me.Refresh()

            'カーソルをもどす
            Cursor.Current = Cursors.Default

            'データ編集中とする
            bEdit = True

        Catch ex As Exception
            'カーソルをもどす
            Cursor.Current = Cursors.Default

        End Try

    End Sub


    '------------------------------------------------------------------------------------
    ' 機能      : データを参照ボタンをクリック
    '
    ' 返り値    : なし
    '
    ' 機能説明  : このフォームの主たる営業所と従たる営業所の各ページに、データを連動させる
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub btnGetEigyosho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnGetEigyosho.Click
        Dim Buf As String
        Dim Ans As DialogResult

        ' Nothing is read unless the master holds at least one office and the user confirms with
        ' OK.
        Try
            '営業所マスタにデータが有るか
            If MstEigyoNum <= 0 Then
                'ない場合
                MessageBox.Show("営業所マスタにデータが入力されていません。　", "営業所マスタ参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Buf = "営業所マスタのデータを読み込みますか？" & vbCrLf & vbCrLf & _
                  "※主たる営業所と入力済みの従たる営業所は「営業所の名称」が　" & vbCrLf & _
                  "　一致するページの所在地などのデータが更新されます。 " & vbCrLf & _
                  "　（一致しない場合は追加されます）　" & vbCrLf & vbCrLf & _
                  "※参照後は主たる営業所のデータが表示されます。"
            Ans = MessageBox.Show(Buf, "営業所マスタとの連動", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If Ans <> DialogResult.OK Then
                Exit Sub
            End If

            ' The sheet is stored into the record of the current mode before loading, and the load
            ' is abandoned when that store fails, so it does not run over edits that could not be
            ' kept. In sub-office mode with no list selection there is no sheet data, so the store
            ' is skipped.
            If rdoEditShuEigyosho.Checked = True Then
                'ここからはすべて主たる営業所として処理する
                '編集中だったページデータを退避
                If SaveEditingShuEigyoshoData(CurrentPage - 1) = False Then
                    MessageBox.Show("データの読み込みを中止します。　", "営業所マスタ参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
            Else
                'ここからすべて、従たる営業所として処理する
                If lstJuEigyosho.SelectedIndex >= 0 Then
                    '編集中だったページデータを退避
                    If SaveEditingJuEigyoshoData(lstJuEigyosho.SelectedIndex, CurrentPage - 1) = False Then
                        MessageBox.Show("データの読み込みを中止します。　", "営業所マスタ参照", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If
                End If

            End If


            Call LoadEigyoMstData(False)

            ' The load can change the number of main-office pages, so CurrentMaxPage is recomputed
            ' from the array before the page at CurrentPage is shown.
            If rdoEditShuEigyosho.Checked = True Then
                '最大ページ数を算出
                CurrentMaxPage = ShuEigyoshoRec.EigyoshoData.Length
                '編集中だったページデータを表示
                Call ShowSelectedEigyoshoData(ShuEigyoshoRec.EigyoshoData(CurrentPage - 1))

                'メニューの表示を修正
                Call SetViewFuncStatus(False)
                Call SetPageEditFuncStatus(False)
            Else
                'JuEigyoshoRecにデータが入ったら他のプロシージャも呼ぶ
                'リストボックスへのデータ入力はLoadEigyoMstData内で行っているため、ここでは行わない
                If lstJuEigyosho.Items.Count > 0 Then
                    ' When no entry was selected before the load, the first one is selected, the
                    ' list gets the normal window colour, the delete button is enabled, the sheet
                    ' and shadow panels are shown and the caution panel is hidden, so that editing
                    ' can start on the loaded data.
                    If lstJuEigyosho.SelectedIndex < 0 Then
                        lstJuEigyosho.BackColor = SystemColors.Window
                        lstJuEigyosho.SelectedIndex = 0

                        '削除ボタンを使用可能に
                        Me.btnDelete.Enabled = True
                        '入力させ始めた段階なので、操作欄などを使用可能に
                        Me.pnlSheet.Visible = True
                        Me.pnlShadow.Visible = True
                        Me.pnlCaution.Visible = False

                        Call SetViewFuncStatus(False)
                        Call SetPageEditFuncStatus(False)

                    End If

                    '選択された営業所のデータを表示
                    Call ShowSelectedEigyoshoData(JuEigyoshoRec(lstJuEigyosho.SelectedIndex).EigyoshoData(CurrentPage - 1))
                End If

            End If

        Catch ex As Exception
            'カーソルをもとに戻す
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub


    '------------------------------------------------------------------------------------
    ' 機能      : 前のページをコピーボタンをクリック
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 前のページの表示内容を、現在表示中のページにコピーする。
    '
    ' 備考      : 表示中のページであり、編集中の内容ではないので注意
    '------------------------------------------------------------------------------------
    Private Sub btnPrevCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
       Handles btnPrevCopy.Click
        Dim Buf As String
        Dim Ans As DialogResult
        Try
            ' Page 1 has no previous page, so the copy needs CurrentPage of at least 2; index
            ' CurrentPage - 2 is the source.
            If CurrentPage < 2 Then Exit Sub

            ' The prompt lists the items that are not copied, taking their captions from the
            ' form's labels so the wording follows the sheet; only the first item differs between
            ' the main-office and sub-office sheets.
            Buf = "前のページのデータをこのページにコピーします。よろしいですか？　" & vbCrLf & vbCrLf & _
                  "<注意>" & vbCrLf & _
                  "次の項目はコピーされません。" & vbCrLf
            If rdoEditShuEigyosho.Checked = True Then
                '主たる営業所の場合
                Buf = Buf & "・" & Me.lblSekininsha.Text & "のデータ" & vbCrLf & _
                            "・専任技術者のデータ" & vbCrLf & _
                            "・" & Me.lblHokenKanyu.Text & "のデータ" & vbCrLf & _
                            "・" & Me.lblOfficeDocument.Text & "のデータ"
            Else
                '従たる営業所の場合
                Buf = Buf & "・" & Me.lblShiyonin.Text & "のデータ" & vbCrLf & _
                            "・専任技術者のデータ" & vbCrLf & _
                            "・" & Me.lblHokenKanyu.Text & "のデータ" & vbCrLf & _
                            "・" & Me.lblOfficeDocument.Text & "のデータ"
            End If
            Ans = MessageBox.Show(Buf, "データのコピー", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If Ans = DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor

                ' After the copy the page is redisplayed from its record, so unsaved edits on the
                ' sheet for this page give way to the copied data.
                If rdoEditShuEigyosho.Checked = True Then
                    Call PrevPageDataCopy(ShuEigyoshoRec)
                    '表示し直す
                    Call ShowSelectedEigyoshoData(ShuEigyoshoRec.EigyoshoData(CurrentPage - 1))
                Else
                    Call PrevPageDataCopy(JuEigyoshoRec(lstJuEigyosho.SelectedIndex))
                    '表示し直す
                    Call ShowSelectedEigyoshoData(JuEigyoshoRec(lstJuEigyosho.SelectedIndex).EigyoshoData(CurrentPage - 1))
                End If

                Cursor.Current = Cursors.Default
            End If

        Catch ex As Exception
            '単なるキャンセル
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the current page of targetData from the page before it: the record at CurrentPage -
    ''' 1 is reset to defaults, then only dSubmitDate, sMinCode, iPmtCheck0, iPmtCheck1, sPmtYear,
    ''' sPmtNo, sOfficeName and sOfficeAddress are taken from CurrentPage - 2, and every other field
    ''' keeps its default. targetData is ByRef, so the changes land in the caller's record. Index
    ''' errors are swallowed by the Catch.
    ''' </summary>
    Private Sub PrevPageDataCopy(ByRef targetData As EigyoshoDataArry)
        Try
            Call SetDefaultEigyoshoDataRec(targetData.EigyoshoData(CurrentPage - 1))

            targetData.EigyoshoData(CurrentPage - 1).dSubmitDate = targetData.EigyoshoData(CurrentPage - 2).dSubmitDate
            targetData.EigyoshoData(CurrentPage - 1).sMinCode = targetData.EigyoshoData(CurrentPage - 2).sMinCode
            targetData.EigyoshoData(CurrentPage - 1).iPmtCheck0 = targetData.EigyoshoData(CurrentPage - 2).iPmtCheck0
            targetData.EigyoshoData(CurrentPage - 1).iPmtCheck1 = targetData.EigyoshoData(CurrentPage - 2).iPmtCheck1
            targetData.EigyoshoData(CurrentPage - 1).sPmtYear = targetData.EigyoshoData(CurrentPage - 2).sPmtYear
            targetData.EigyoshoData(CurrentPage - 1).sPmtNo = targetData.EigyoshoData(CurrentPage - 2).sPmtNo
            targetData.EigyoshoData(CurrentPage - 1).sOfficeName = targetData.EigyoshoData(CurrentPage - 2).sOfficeName
            targetData.EigyoshoData(CurrentPage - 1).sOfficeAddress = targetData.EigyoshoData(CurrentPage - 2).sOfficeAddress

        Catch ex As Exception
            '単なるキャンセル
        End Try
    End Sub


#End Region
#Region "メニュー関数（ファイル系）"
    '------------------------------------------------------------------------------------
    ' 機能      : フォーム閉じる
    '
    ' 返り値    : なし
    '
    ' 機能説明  : フォームを閉じる
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuFileExit.Click, tlbBtnExit.Click
        Call Me.Close()
    End Sub


    '------------------------------------------------------------------------------------
    ' 機能      : 上書き保存
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 入力データを上書き保存
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles mnuFileSave.Click, tlbBtnSave.Click

        ' The Boolean result of SaveData is not used here; the print and preview handlers are the
        ' ones that act on it.
        Call Me.SaveData()
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : 印刷
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 印刷する
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles mnuFilePrint.Click, tlbBtnPrint.Click
        ' The user is asked only when bEdit is set: Yes saves first and stops if the save fails,
        ' No prints the unsaved state, and Cancel stops.
        If bEdit = True Then
            Dim Ans As DialogResult
            Ans = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", _
                                    "印刷前データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ans = DialogResult.Yes Then
                If Me.SaveData() = False Then
                    Exit Sub
                End If
            ElseIf Ans = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' PrintRootForm and PrintCustID are set before PrintPreview is called, handing it this
        ' form and its customer. The first argument is True here for printing and False in the
        ' preview handler; the two patterns and the last flag are the same in both.
        PrintRootForm = Me
        PrintCustID = CustID
        Call PrintPreview(True, "*許可申請書*確認資料*", "*建設業許可*確認資料*", True)

    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : 印刷プレビュー
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 印刷プレビュー
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles mnuFilePreview.Click, tlbBtnPreview.Click
        ' Same save prompt and outcomes as for printing, worded for the preview.
        If bEdit = True Then
            Dim Ans As DialogResult
            Ans = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", _
                                    "印刷プレビュー前データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Ans = DialogResult.Yes Then
                If Me.SaveData() = False Then
                    Exit Sub
                End If
            ElseIf Ans = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        PrintRootForm = Me
        PrintCustID = CustID
        Call PrintPreview(False, "*許可申請書*確認資料*", "*建設業許可*確認資料*", True)

    End Sub
#End Region

#Region "メニュー関数（編集系）"
    '------------------------------------------------------------------------------------
    ' 機能      : 切り取り
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 選択された文字列をクリップボードに転送して削除
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuEditCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuEditCut.Click, tlbBtnCut.Click

        ' Only a TextBox or ComboBox that is the active control inside splContBase is handled;
        ' with focus anywhere else the command does nothing.
        If TypeOf splContBase.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim tmpText As System.Windows.Forms.TextBox
            tmpText = DirectCast(splContBase.ActiveControl, System.Windows.Forms.TextBox)
            Call tmpText.Cut()
        ElseIf TypeOf splContBase.ActiveControl Is System.Windows.Forms.ComboBox Then
            Dim tmpCombo As System.Windows.Forms.ComboBox
            tmpCombo = DirectCast(splContBase.ActiveControl, System.Windows.Forms.ComboBox)
            ' ComboBox has no Cut method, so the selected text is put on the clipboard by hand.
            ' The length check is needed because Clipboard.SetText throws on an empty string.
            ' Clearing an empty selection afterwards leaves the text as it was.
            If Len(tmpCombo.SelectedText) > 0 Then
                Call System.Windows.Forms.Clipboard.SetText(tmpCombo.SelectedText)
            End If
            tmpCombo.SelectedText = ""
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' 機能      : コピー
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 選択された文字列をクリップボードに転送
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuEditCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuEditCopy.Click, tlbBtnCopy.Click

        If TypeOf splContBase.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim tmpText As System.Windows.Forms.TextBox
            tmpText = DirectCast(splContBase.ActiveControl, System.Windows.Forms.TextBox)
            Call tmpText.Copy()
        ElseIf TypeOf splContBase.ActiveControl Is System.Windows.Forms.ComboBox Then
            Dim tmpCombo As System.Windows.Forms.ComboBox
            tmpCombo = DirectCast(splContBase.ActiveControl, System.Windows.Forms.ComboBox)
            ' Same empty-string guard as for cut; copying with nothing selected leaves the
            ' clipboard unchanged.
            If Len(tmpCombo.SelectedText) > 0 Then
                Call System.Windows.Forms.Clipboard.SetText(tmpCombo.SelectedText)
            End If
        End If
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : 貼り付け
    '
    ' 返り値    : なし
    '
    ' 機能説明  : クリップボードに保存されている文字列を貼り付け
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuEditPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuEditPaste.Click, tlbBtnPaste.Click
        If TypeOf splContBase.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim tmpText As System.Windows.Forms.TextBox
            tmpText = DirectCast(splContBase.ActiveControl, System.Windows.Forms.TextBox)
            Call tmpText.Paste()
        ElseIf TypeOf splContBase.ActiveControl Is System.Windows.Forms.ComboBox Then
            Dim tmpCombo As System.Windows.Forms.ComboBox
            tmpCombo = DirectCast(splContBase.ActiveControl, System.Windows.Forms.ComboBox)
            ' The selection is replaced by the clipboard text; Clipboard.GetText returns an empty
            ' string when the clipboard holds no text, and then the selection is simply removed.
            tmpCombo.SelectedText = System.Windows.Forms.Clipboard.GetText()
        End If
    End Sub
    '------------------------------------------------------------------------------------
    ' 機能      : 削除
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 選択された文字列を削除
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuEditDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuEditDelete.Click, tlbBtnDelete.Click
        If TypeOf splContBase.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim tmpText As System.Windows.Forms.TextBox
            tmpText = DirectCast(splContBase.ActiveControl, System.Windows.Forms.TextBox)
            ' Clearing SelectedText deletes the selection without touching the clipboard.
            tmpText.SelectedText = ""
        ElseIf TypeOf splContBase.ActiveControl Is System.Windows.Forms.ComboBox Then
            Dim tmpCombo As System.Windows.Forms.ComboBox
            tmpCombo = DirectCast(splContBase.ActiveControl, System.Windows.Forms.ComboBox)
            tmpCombo.SelectedText = ""
        End If
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : すべて選択
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 入力されているすべての文字列を選択する
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuEditSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuEditSelectAll.Click
        ' Select all is wired only to the menu item, with no toolbar button.
        If TypeOf splContBase.ActiveControl Is System.Windows.Forms.TextBox Then
            Dim tmpText As System.Windows.Forms.TextBox
            tmpText = DirectCast(splContBase.ActiveControl, System.Windows.Forms.TextBox)
            tmpText.SelectAll()
        ElseIf TypeOf splContBase.ActiveControl Is System.Windows.Forms.ComboBox Then
            Dim tmpCombo As System.Windows.Forms.ComboBox
            tmpCombo = DirectCast(splContBase.ActiveControl, System.Windows.Forms.ComboBox)
            tmpCombo.SelectAll()
        End If
    End Sub


#End Region
#Region "メニュー関数（ページ挿入、追加、削除系）"

    '------------------------------------------------------------------------------------
    ' 機能      : ページ挿入
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 現在のページに空白を一ページ挿入する
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuPEditInsertPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnInsertPage.Click, mnuPEditInsertPage.Click
        Call InsertPage()
    End Sub
    ''' <summary>
    ''' Inserts a blank page before the current one, then keeps the sheet on the page the user was
    ''' viewing, which has moved up one slot.
    ''' </summary>
    Private Sub InsertPage()
        Try

            ' The cap is checked before anything changes, so a refused insert leaves the data and
            ' CurrentPage untouched.
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを挿入できません。　", "ページ挿入", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'カーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            ' On page 1 the sheet is saved first, because InsertPageCore fills the new first page
            ' from index 1, the old first page, and that record must already hold the sheet's
            ' edits. On later pages the new page takes its fields from the page before it.
            If rdoEditShuEigyosho.Checked = True Then
                '主たる営業所データのページを挿入する
                If CurrentPage = 1 Then
                    '1ページの場合、まず編集中のデータを退避する
                    Call SaveEditingShuEigyoshoData(0)
                End If

                '共通処理を呼ぶ
                Call InsertPageCore(ShuEigyoshoRec)

            Else
                '従たる営業所データのページを挿入する
                If CurrentPage = 1 Then
                    '1ページの場合、まず編集中のデータを退避する
                    Call SaveEditingJuEigyoshoData(lstJuEigyosho.SelectedIndex, 0)
                End If

                '共通処理を呼ぶ
                Call InsertPageCore(JuEigyoshoRec(lstJuEigyosho.SelectedIndex))

            End If

            ' The viewed page now sits one index higher, so CurrentPage follows it: with 5 pages
            ' and CurrentPage 3, the old page 3 ends up at index 3 and CurrentPage becomes 4. The
            ' sheet is not redisplayed, since it already shows that page.
            CurrentPage = CurrentPage + 1

            '前のページをコピーボタンも状況に合わせ更新する
            If CurrentPage <= 1 Then
                ' After the increment, CurrentPage is at least 2 whenever it started at 1 or more,
                ' so in that case the copy button ends up enabled.
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If
            'メニューの表示を修正
            Call SetViewFuncStatus(False)
            Call SetPageEditFuncStatus(False)

            'データ編集中とする
            bEdit = True


            'カーソルをもどす
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            'カーソルをもどす
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens a blank slot at index CurrentPage - 1 by growing the array and shifting later pages
    ''' up, then seeds the new page from a neighbour. CurrentMaxPage is set to the new length here,
    ''' and the shift loop and the caller both rely on it.
    ''' </summary>
    Private Sub InsertPageCore(ByRef targetData As EigyoshoDataArry)
        Dim i As Integer

        ' ReDim Preserve with the old length as upper bound adds exactly one element at the end;
        ' the shift below then fills it.
        Try

            '挿入位置（挿入されるのはCurrentPage -1の配列）から一つ前の値までコピー
            '（最後から一つ前に「挿入位置（現在のページ)」までをコピー）

            '再構成
            '必要数
            ReDim Preserve targetData.EigyoshoData(targetData.EigyoshoData.Length)
            '初期化
            Call SetDefaultEigyoshoDataRec(targetData.EigyoshoData(targetData.EigyoshoData.Length - 1))

            'データコピー
            CurrentMaxPage = targetData.EigyoshoData.Length

            '挿入位置より後をコピー
            'ここではToの方が小さくなっている
            For i = (CurrentMaxPage - 1) To CurrentPage Step -1
                ' The loop runs from the last index down to CurrentPage, copying each page one
                ' slot up, and going downward reads every source before it is overwritten. With 5
                ' old pages and CurrentPage 3, the new length is 6 and i runs 5, 4, 3, moving
                ' indices 4, 3, 2 to 5, 4, 3, which frees index 2 for the blank page.
                Call CopyEigyoshoDataRec(targetData.EigyoshoData(i - 1), targetData.EigyoshoData(i))
            Next i

            '挿入されたページを初期化
            Call SetDefaultEigyoshoDataRec(targetData.EigyoshoData(CurrentPage - 1))

            ' The new page inherits the same eight fields that PrevPageDataCopy copies. They come
            ' from the page before it, or, when the new page is the first one, from index 1, which
            ' after the shift holds the old first page.
            If CurrentPage > 1 Then
                '年月日、Ｍコードなどは前のページから引き継ぐ
                targetData.EigyoshoData(CurrentPage - 1).dSubmitDate = targetData.EigyoshoData(CurrentPage - 2).dSubmitDate
                targetData.EigyoshoData(CurrentPage - 1).sMinCode = targetData.EigyoshoData(CurrentPage - 2).sMinCode
                targetData.EigyoshoData(CurrentPage - 1).iPmtCheck0 = targetData.EigyoshoData(CurrentPage - 2).iPmtCheck0
                targetData.EigyoshoData(CurrentPage - 1).iPmtCheck1 = targetData.EigyoshoData(CurrentPage - 2).iPmtCheck1
                targetData.EigyoshoData(CurrentPage - 1).sPmtYear = targetData.EigyoshoData(CurrentPage - 2).sPmtYear
                targetData.EigyoshoData(CurrentPage - 1).sPmtNo = targetData.EigyoshoData(CurrentPage - 2).sPmtNo
                targetData.EigyoshoData(CurrentPage - 1).sOfficeName = targetData.EigyoshoData(CurrentPage - 2).sOfficeName
                targetData.EigyoshoData(CurrentPage - 1).sOfficeAddress = targetData.EigyoshoData(CurrentPage - 2).sOfficeAddress
            ElseIf CurrentPage = 1 Then
                '先頭ページの場合は次のページ（元の1ページ目）から引き継ぐ
                targetData.EigyoshoData(0).dSubmitDate = targetData.EigyoshoData(1).dSubmitDate
                targetData.EigyoshoData(0).sMinCode = targetData.EigyoshoData(1).sMinCode
                targetData.EigyoshoData(0).iPmtCheck0 = targetData.EigyoshoData(1).iPmtCheck0
                targetData.EigyoshoData(0).iPmtCheck1 = targetData.EigyoshoData(1).iPmtCheck1
                targetData.EigyoshoData(0).sPmtYear = targetData.EigyoshoData(1).sPmtYear
                targetData.EigyoshoData(0).sPmtNo = targetData.EigyoshoData(1).sPmtNo

                targetData.EigyoshoData(0).sOfficeName = targetData.EigyoshoData(1).sOfficeName
                targetData.EigyoshoData(0).sOfficeAddress = targetData.EigyoshoData(1).sOfficeAddress
            End If

        Catch ex As Exception
            '単なるキャンセル
        End Try

    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : ページ追加
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 空ページを一ページ追加する。
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuPEditAddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnAddPage.Click, mnuPEditAddPage.Click

        Call AddPage()
    End Sub
    ''' <summary>
    ''' Appends a blank page after the last one. Unlike InsertPage it leaves CurrentPage and the
    ''' sheet as they are, so the new page is seen only after moving to it.
    ''' </summary>
    Private Sub AddPage()
        Try
            ' The cap is checked before the array grows, so a refused append changes nothing.
            If CurrentMaxPage >= DefMaxPage Then
                MessageBox.Show("これ以上ページを追加できません。　", "ページ追加", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            'カーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor
            If rdoEditShuEigyosho.Checked = True Then
                '主たる営業所データのページを追加する
                Call AddPageCore(ShuEigyoshoRec)
            Else
                '従たる営業所データのページを追加する
                Call AddPageCore(JuEigyoshoRec(lstJuEigyosho.SelectedIndex))
            End If

            '前のページをコピーボタンも状況に合わせ更新する
            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If

            'メニューの表示を修正
            Call SetViewFuncStatus(False)
            Call SetPageEditFuncStatus(False)

            'データ編集中とする
            bEdit = True

            'カーソルをもどす
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            'カーソルをもどす
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Grows the array by one, resets the new last element, updates CurrentMaxPage and gives the
    ''' new page a submission date.
    ''' </summary>
    Private Sub AddPageCore(ByRef targetData As EigyoshoDataArry)
        Try
            '直前のデータを引き継ぐ
            '再構成
            '必要数
            ReDim Preserve targetData.EigyoshoData(targetData.EigyoshoData.Length)
            '初期化
            Call SetDefaultEigyoshoDataRec(targetData.EigyoshoData(targetData.EigyoshoData.Length - 1))

            'データコピー
            CurrentMaxPage = targetData.EigyoshoData.Length

            ' When the sheet shows the page that was last before the append, the date is read from
            ' txtSubmitDate, because the sheet may hold edits not yet stored in the record;
            ' otherwise the previous last record already holds its stored date. With 3 pages and
            ' CurrentPage 3, CurrentMaxPage becomes 4 and 3 = 4 - 1 takes the text box; with
            ' CurrentPage 1 the date comes from index 2.
            If CurrentPage = CurrentMaxPage - 1 Then
                If IsDate2(Trim(Me.txtSubmitDate.Text)) = True Then
                    targetData.EigyoshoData(CurrentMaxPage - 1).dSubmitDate = CDate2(Trim(Me.txtSubmitDate.Text))
                Else
                    '日付が指定されていない場合は最小値を格納する
                    targetData.EigyoshoData(CurrentMaxPage - 1).dSubmitDate = Date.MinValue
                End If
            Else

                targetData.EigyoshoData(CurrentMaxPage - 1).dSubmitDate = targetData.EigyoshoData(CurrentMaxPage - 2).dSubmitDate
            End If

        Catch ex As Exception
            'キャンセル
        End Try
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : ページ削除
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 現在のページを削除する
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuPEditDeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnDeletePage.Click, mnuPEditDeletePage.Click

        Call DeletePage()
    End Sub

    ''' <summary>
    ''' Removes the current page after confirmation and shows the page that takes its place. The
    ''' sheet is not saved first, because the page it shows is the one being removed.
    ''' </summary>
    Private Sub DeletePage()
        Dim Buf As String
        Try
            ' A record is not reduced below one page here, so the array left after the delete is
            ' never empty.
            If CurrentMaxPage <= 1 Then
                MessageBox.Show("これ以上ページを削除できません。　", "ページ削除", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Buf = CurrentPage & "ページ目を削除します。よろしいですか？　"
            If MessageBox.Show(Buf, "ページ削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) <> DialogResult.OK Then
                Exit Sub
            End If

            'カーソルを砂時計にする
            Cursor.Current = Cursors.WaitCursor

            'カレントページを削除
            If rdoEditShuEigyosho.Checked = True Then
                '主たる営業所データのページを削除する
                Call DeletePageCore(ShuEigyoshoRec)
            Else
                '従たる営業所データのページを削除する
                Call DeletePageCore(JuEigyoshoRec(lstJuEigyosho.SelectedIndex))

            End If

            '最後のページを削除した場合、カレントページをマニュアルで操作する必要あり
            If CurrentPage > CurrentMaxPage Then
                ' Deleting the last page leaves CurrentPage one past the end, so it is pulled
                ' back: deleting page 5 of 5 leaves 4 pages and shows page 4. Deleting an inner
                ' page keeps CurrentPage, which then points at the page that followed it.
                CurrentPage = CurrentMaxPage
            End If

            'メニューの表示を修正
            Call SetViewFuncStatus(False)
            Call SetPageEditFuncStatus(False)

            '項目一括表示を行う
            If rdoEditShuEigyosho.Checked = True Then
                Call ShowSelectedEigyoshoData(ShuEigyoshoRec.EigyoshoData(CurrentPage - 1))
            Else
                Call ShowSelectedEigyoshoData(JuEigyoshoRec(lstJuEigyosho.SelectedIndex).EigyoshoData(CurrentPage - 1))
            End If


            'データ編集中とする
            bEdit = True

            'カーソルをもどす
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            'カーソルをもどす
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Closes the gap at index CurrentPage - 1 by moving later pages down one slot. ReDim Preserve
    ''' with Length - 2 as upper bound then leaves Length - 1 elements, dropping the repeated last
    ''' page, and CurrentMaxPage is read back from the array.
    ''' </summary>
    Private Sub DeletePageCore(ByRef targetData As EigyoshoDataArry)
        Dim i As Integer
        Try
            'Toの方が大きくなっている
            For i = CurrentPage To CurrentMaxPage - 1
                ' Ascending order reads each source before it is overwritten. With 5 pages and
                ' CurrentPage 2, i runs 2, 3, 4, copying indices 2, 3, 4 into 1, 2, 3, so index 4
                ' repeats index 3. Deleting the last page runs no iteration, and the trim alone
                ' removes it.
                Call CopyEigyoshoDataRec(targetData.EigyoshoData(i), targetData.EigyoshoData(i - 1))
            Next i

            'データを残すと、最後のページが重複するため
            '再構成
            ReDim Preserve targetData.EigyoshoData(targetData.EigyoshoData.Length - 2)

            '最大ページを更新
            CurrentMaxPage = targetData.EigyoshoData.Length

        Catch ex As Exception
            '単なるキャンセル
        End Try

    End Sub

#End Region


#Region "ページ移動系"
    '------------------------------------------------------------------------------------
    ' 機能      : 先頭ページへ
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 先頭ページへ移動する
    '      
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuViewTopPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnViewTopPage.Click, mnuViewTopPage.Click
        Call ChangePage(ViewTop)
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : 前のページへ
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 前のページへ移動する
    '      
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuViewPrevPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnViewPrevPage.Click, mnuViewPrevPage.Click
        Call ChangePage(ViewPrev)
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : 次のページへ
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 次のページへ移動する
    '      
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuViewNextPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnViewNextPage.Click, mnuViewNextPage.Click
        Call ChangePage(ViewNext)
    End Sub

    '------------------------------------------------------------------------------------
    ' 機能      : 最終ページへ
    '
    ' 返り値    : なし
    '
    ' 機能説明  : 最終ページへ移動する
    '      
    '
    ' 備考      : 
    '------------------------------------------------------------------------------------
    Private Sub mnuViewLastPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles tlbBtnViewLastPage.Click, mnuViewLastPage.Click
        Call ChangePage(ViewLast)
    End Sub

    ''' <summary>
    ''' Stores the sheet into the current page, picks the new page from iViewMode and shows it.
    ''' ViewPrev and ViewNext clamp to 1 and CurrentMaxPage, so "previous" on page 1 and "next" on
    ''' the last page store the sheet and redisplay the same page. A mode matching no case keeps
    ''' CurrentPage and only refreshes.
    ''' </summary>
    Private Sub ChangePage(ByVal iViewMode As Integer)
        Try
            '現在の営業所データの編集内容を保存する
            If rdoEditShuEigyosho.Checked = True Then
                ' Storing must come before CurrentPage changes, because both store functions are
                ' given the page index derived from it.
                Call SaveEditingShuEigyoshoData(CurrentPage - 1)
            Else
                Call SaveEditingJuEigyoshoData(lstJuEigyosho.SelectedIndex, CurrentPage - 1)
            End If


            '新しいページを決定する
            Select Case iViewMode
                Case ViewTop
                    '先頭ページへ
                    CurrentPage = 1
                Case ViewPrev
                    '前のページへ
                    CurrentPage = CurrentPage - 1
                    If CurrentPage <= 0 Then
                        CurrentPage = 1
                    End If
                Case ViewNext
                    '次のページへ
                    CurrentPage = CurrentPage + 1
                    If CurrentPage > CurrentMaxPage Then
                        CurrentPage = CurrentMaxPage
                    End If

                Case ViewLast
                    '最終ページへ

                    CurrentPage = CurrentMaxPage
            End Select

            'メニューの表示を修正
            Call SetViewFuncStatus(False)

            '新しいページのデータを設定
            If rdoEditShuEigyosho.Checked = True Then
                Call ShowSelectedEigyoshoData(ShuEigyoshoRec.EigyoshoData(CurrentPage - 1))

            Else
                Call ShowSelectedEigyoshoData(JuEigyoshoRec(lstJuEigyosho.SelectedIndex).EigyoshoData(CurrentPage - 1))

            End If

        Catch ex As Exception
            '単なるキャンセル
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Stores the sheet into the main-office page at zero-based index page through
    ''' SaveEditingEigyoshoData and returns that result. An index outside 0 to Length - 1 is
    ''' reported with sDlgTitle as caption and returns False without storing. Any exception also
    ''' returns False, and btnGetEigyosho_Click stops its load on False.
    ''' </summary>
    Private Function SaveEditingShuEigyoshoData(ByVal page As Integer) As Boolean
        Try
            ' Callers pass CurrentPage - 1, so a CurrentPage of 0 arrives as -1 and is rejected
            ' here.
            If page >= ShuEigyoshoRec.EigyoshoData.Length OrElse page < 0 Then
                MessageBox.Show("主たる営業所の直前まで編集していたページデータを保存できませんでした。　" & vbCrLf & _
                                "不正なページ番号" & page & "が指定されました。　", sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If SaveEditingEigyoshoData(ShuEigyoshoRec.EigyoshoData(page)) = True Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sub-office counterpart of the main-office store: page selects the JuEigyoshoRec entry
    ''' (callers pass lstJuEigyosho.SelectedIndex) and vno is the zero-based page within it (callers
    ''' pass CurrentPage - 1). It returns the result of SaveEditingEigyoshoData, or False on a bad
    ''' index or an exception.
    ''' </summary>
    Private Function SaveEditingJuEigyoshoData(ByVal page As Integer, ByVal vno As Integer) As Boolean
        Try
            ' OrElse stops at the first test that holds, so JuEigyoshoRec(page) is indexed only
            ' after page is known to be in range. With no list selection page is -1, and on page 1
            ' the message shows -1-0.
            If page >= JuEigyoshoRec.Length OrElse page < 0 OrElse vno >= JuEigyoshoRec(page).EigyoshoData.Length OrElse vno < 0 Then
                MessageBox.Show("従たる営業所の直前まで編集していたページデータを保存できませんでした。　" & vbCrLf & _
                                "不正なページ番号" & page & "-" & vno & "が指定されました。　", sDlgTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            If SaveEditingEigyoshoData(JuEigyoshoRec(page).EigyoshoData(vno)) = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function
End Class

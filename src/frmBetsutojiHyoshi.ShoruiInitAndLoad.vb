' Builds the attached-document checkbox panel for the prefecture in PrefCode, then loads one saved
' record of checkbox states and a receipt date from the prefecture database. InitPnlShorui hides
' every document checkbox, and for PrefCode 13 or 22 it puts the relevant ones into chkSyorui (for
' 22, also labels into lblSyorui). It then relabels them, lays them into TblPnlShorui and sizes
' both panels. LoadBetsutojiHyoshiData locks and opens the database, reads the first matching
' non-disabled row, and sets most checkboxes only if they are visible, so the visibility left by
' InitPnlShorui decides which document fields are read. Each exit path of the loader unlocks and
' restores the default cursor.
Option Explicit On
Imports ADODB

Partial Public Class frmBetsutojiHyoshi
    Inherits System.Windows.Forms.Form

    ''フィールド名

    ''' <summary>
    ''' 添付書類用のテーブルレイアウトパネルの内容のセット
    ''' </summary>
    ''' <remarks>PrefCodeをもとに、追加する要素数と、項目を設定する。</remarks>
    Private Sub InitPnlShorui()
        ' An exception anywhere in the setup is discarded by the outer Catch, which leaves the sub
        ' without resizing pnlShorui; being a Sub, the caller gets no signal.
        Try
            Dim i As Integer
            Dim CTRL As Control
            Dim row As Integer
            Dim k As Integer
            Dim counti As Integer
            ' i ends as the number of table rows to size: 8 for PrefCode 13, 16 for 22, and it
            ' stays 0 for any other value, so the sizing step is skipped.
            Dim RowHeight As Integer

            ''行の高さのデフォルト値
            RowHeight = 28

            ''まずはすべて非表示
            Me.chkDoc_MiTouki.Visible = False
            ' Hiding all document boxes first means any box a branch does not place stays hidden.
            ' chkDoc_MiTouki and chkDoc_Mibun are placed by neither branch, and for any other
            ' PrefCode every one remains hidden.
            Me.chkDoc_Mibun.Visible = False
            Me.chkDoc_Keikan.Visible = False
            Me.chkDoc_Keikan_Betsu.Visible = False
            Me.chkDoc_Sennin.Visible = False
            Me.chkDoc_Sennin_Syosyo.Visible = False
            Me.chkDoc_ShikakuUtsushi.Visible = False
            Me.chkDoc_Jitsumu.Visible = False
            Me.chkDoc_Shido.Visible = False
            Me.chkDoc_KanriUtsushi.Visible = False
            Me.chkDoc_Kokka.Visible = False
            Me.chkDoc_Shinseisya.Visible = False
            Me.chkDoc_Shiyonin.Visible = False
            Me.chkDoc_Kabunushi.Visible = False
            Me.chkDoc_Tokijiko.Visible = False
            Me.chkDoc_Nozei.Visible = False

            ' The form-number boxes are hidden as well; only the PrefCode 22 branch shows 22no4
            ' and the three 7no2 boxes, while 22no3 is used by both branches.
            Me.chkDoc_22no3.Visible = False
            Me.chkDoc_22no4.Visible = False
            Me.chkDoc_7no2.Visible = False
            Me.chkDoc_7no2no1.Visible = False
            Me.chkDoc_7no2no2.Visible = False

            If PrefCode = 13 Then

                ' ReDim(15) gives indexes 0 to 15; slots 0 to 14 are filled below and slot 15
                ' stays Nothing.
                ReDim chkSyorui(15)

                With TblPnlShorui

                    Try
                        ''レイアウトの更新を一時止める
                        TblPnlShorui.SuspendLayout()

                        ' UBound is 15, so counti is 14 and both placing loops cover exactly the
                        ' 15 filled slots, never touching slot 15.
                        counti = UBound(chkSyorui) - 1

                        ' Eight rows are needed because 15 boxes in two columns put the last one,
                        ' k = 14, at row 14 \ 2 = 7; the sizing step after the branches uses this
                        ' count.
                        i = 8

                        ' Each slot refers to an existing designer checkbox, so setting Text
                        ' relabels that form control. The slot order becomes both the grid
                        ' position and the tab order.
                        chkSyorui(0) = chkDoc_Keikan
                        chkSyorui(0).Text = "1．経営業務の管理責任者証明書"

                        chkSyorui(1) = chkDoc_Keikan_Betsu
                        chkSyorui(1).Text = "2．別紙 経営業務管理責任者略歴書"

                        chkSyorui(2) = chkDoc_Sennin
                        chkSyorui(2).Text = "3．専任技術者証明書"

                        chkSyorui(3) = chkDoc_Sennin_Syosyo
                        chkSyorui(3).Text = "4．修業（卒業）証明書"

                        chkSyorui(4) = chkDoc_ShikakuUtsushi
                        chkSyorui(4).Text = "5．資格認定証明書写し"

                        chkSyorui(5) = chkDoc_Jitsumu
                        chkSyorui(5).Text = "6．実務経験証明書"

                        chkSyorui(6) = chkDoc_Shido
                        chkSyorui(6).Text = "7．指導監督的実務経験証明書"

                        chkSyorui(7) = chkDoc_KanriUtsushi
                        chkSyorui(7).Text = "8．監理技術者資格者証写し"

                        chkSyorui(8) = chkDoc_Kokka
                        chkSyorui(8).Text = "9．国家資格者等・監理技術者一覧表"

                        chkSyorui(9) = chkDoc_Shinseisya
                        chkSyorui(9).Text = "10．許可申請者の調書"

                        chkSyorui(10) = chkDoc_Shiyonin
                        chkSyorui(10).Text = "11．建設業法施行令第3条に規定する使用人の調書"

                        chkSyorui(11) = chkDoc_Kabunushi
                        chkSyorui(11).Text = "12．株主（出資者）調書"

                        chkSyorui(12) = chkDoc_Tokijiko
                        chkSyorui(12).Text = "13．登記事項証明書"

                        chkSyorui(13) = chkDoc_Nozei
                        chkSyorui(13).Text = "14．納税証明書"

                        chkSyorui(14) = chkDoc_22no3
                        chkSyorui(14).Text = "15．届出書（様式第22号の3）"

                        ' Both columns get the same width here, while the PrefCode 22 branch uses
                        ' 30 and 70.
                        .ColumnStyles(0).Width = 50
                        .ColumnStyles(1).Width = 50

                        ''すべての行に対して
                        For row = 0 To .RowCount - 1
                            ''すべての列に対して
                            For j As Integer = 0 To .ColumnCount - 1
                                ''該当行・列にコントロールがあれば
                                CTRL = .GetControlFromPosition(j, row)
                                ' Clearing every occupied cell removes whatever the designer or an
                                ' earlier layout placed in the grid before the boxes are added at
                                ' their new cells.
                                If CTRL IsNot Nothing Then
                                    ''コントロールを削除する
                                    .Controls.Remove(CTRL)
                                End If
                            Next
                        Next

                        ''チェックボックスを追加する
                        For k = 0 To counti
                            ''足りない行はこの時点で追加
                            If k \ 2 > TblPnlShorui.RowCount - 1 Then
                                ' Rows are appended on demand: k = 0 and 1 go to row 0, k = 2 and
                                ' 3 to row 1, and a row is added whenever k \ 2 passes RowCount -
                                ' 1, together with an AutoSize style so RowStyles grows with
                                ' RowCount.
                                TblPnlShorui.RowCount += 1
                                TblPnlShorui.RowStyles.Add(New Windows.Forms.RowStyle With {.SizeType = SizeType.AutoSize})
                            End If

                            ''表示状態にしておく
                            chkSyorui(k).Visible = True

                            ''コントロール追加
                            .Controls.Add(chkSyorui(k), (k Mod 2), k \ 2)
                        Next

                        ' TabIndex follows the slot number, so Tab moves left to right and then
                        ' down, for example 0 and 1 in row 0, then 2 and 3 in row 1.
                        For k = 0 To counti
                            ''タブオーダーの設定
                            chkSyorui(k).TabStop = True ''タブストップをtrueに
                            chkSyorui(k).TabIndex = k
                        Next

                    Catch ex As Exception
                        ' A failure while placing controls is dropped here; Finally still resumes
                        ' layout and execution goes on to the sizing step.
                        Exit Try
                    Finally
                        ''レイアウトの更新を再開
                        TblPnlShorui.ResumeLayout()
                    End Try
                End With
            ElseIf PrefCode = 22 Then

                ' i = 16 serves both as the top array index and as the row count for the sizing
                ' step; slot 0 is left unused so each index equals the number printed before the
                ' text.
                i = 16

                ReDim chkSyorui(i) ''静岡は16まで用意
                ReDim lblSyorui(i)

                With TblPnlShorui

                    Try
                        ''レイアウトのリセットを一時止める
                        TblPnlShorui.SuspendLayout()

                        ' Texts start with a full-width period because the number is prefixed
                        ' later in the loop over 1 to i.
                        chkSyorui(1) = chkDoc_Keikan
                        chkSyorui(1).Text = "．様式第7号"

                        chkSyorui(2) = chkDoc_Keikan_Betsu
                        chkSyorui(2).Text = "．様式第7号別紙"

                        chkSyorui(3) = chkDoc_7no2
                        chkSyorui(3).Text = "．様式第7号の2"
                        chkSyorui(4) = chkDoc_7no2no1
                        chkSyorui(4).Text = "．様式第7号の2別紙1"
                        chkSyorui(5) = chkDoc_7no2no2
                        chkSyorui(5).Text = "．様式第7号の2別紙2"


                        chkSyorui(6) = chkDoc_Sennin
                        chkSyorui(6).Text = "．様式第8号"

                        chkSyorui(7) = chkDoc_Sennin_Syosyo
                        ' A bare period gives a caption that is just the number, such as "7．",
                        ' once prefixed.
                        chkSyorui(7).Text = "．"

                        chkSyorui(8) = chkDoc_Jitsumu
                        chkSyorui(8).Text = "．様式第9号"

                        chkSyorui(9) = chkDoc_Shido
                        chkSyorui(9).Text = "．様式第10号"

                        chkSyorui(10) = chkDoc_Shinseisya
                        chkSyorui(10).Text = "．様式第12号"

                        chkSyorui(11) = chkDoc_Shiyonin
                        chkSyorui(11).Text = "．様式第13号"

                        chkSyorui(12) = chkDoc_Kabunushi
                        chkSyorui(12).Text = "．様式第14号"

                        chkSyorui(13) = chkDoc_22no3
                        chkSyorui(13).Text = "．様式第22号の3"

                        chkSyorui(14) = chkDoc_22no4
                        chkSyorui(14).Text = "．様式第22号の4"

                        chkSyorui(15) = chkDoc_Tokijiko
                        chkSyorui(15).Text = "．"
                        chkSyorui(16) = chkDoc_Nozei
                        chkSyorui(16).Text = "．"

                        ' Each label has the same index as the checkbox on its row; slot 0 of both
                        ' arrays stays Nothing.
                        lblSyorui(1) = lblDoc_Keikan
                        lblSyorui(2) = lblDoc_Keikan_Betsu

                        lblSyorui(3) = lblDoc_7no2
                        lblSyorui(4) = lblDoc_7no2no1
                        lblSyorui(5) = lblDoc_7no2no2

                        lblSyorui(6) = lblDoc_Sennin
                        lblSyorui(7) = lblDoc_Sennin_Syosyo
                        lblSyorui(8) = lblDoc_Jitsumu
                        lblSyorui(9) = lblDoc_Shido
                        lblSyorui(10) = lblDoc_Shinseisya
                        lblSyorui(11) = lblDoc_Shiyonin
                        lblSyorui(12) = lblDoc_Kabunushi
                        lblSyorui(13) = lblDoc_22no3
                        lblSyorui(14) = lblDoc_22no4

                        lblSyorui(15) = lblDoc_Tokijiko
                        lblSyorui(16) = lblDoc_Nozei


                        ' The checkbox column is made narrower than the label column beside it.
                        .ColumnStyles(0).Width = 30
                        .ColumnStyles(1).Width = 70

                        ''すべての行に対して
                        For row = 0 To .RowCount - 1
                            ''すべての列に対して
                            For j As Integer = 0 To .ColumnCount - 1
                                ''該当行・列にコントロールがあれば
                                CTRL = .GetControlFromPosition(j, row)
                                If CTRL IsNot Nothing Then
                                    ''コントロールを削除する
                                    .Controls.Remove(CTRL)
                                End If
                            Next
                        Next

                        ''すべてに番号をつけ、さらに表示状態にしておく
                        For k = 1 To i
                            chkSyorui(k).Visible = True

                            ' Slot 1 becomes "1．様式第7号". The base texts are reassigned above on
                            ' every call, so repeated calls still give a single number.
                            chkSyorui(k).Text = CStr(k) & chkSyorui(k).Text

                            ''コントロールの追加
                            .Controls.Add(chkSyorui(k), 0, k - 1)
                            ' Checkbox k goes to column 0 and its label to column 1 of row k - 1,
                            ' so slot 1 lands on row 0 and slot 16 on row 15; this branch adds no
                            ' row styles itself.
                            .Controls.Add(lblSyorui(k), 1, k - 1)

                            ''後でタグに群番号を設定するので、ここで設定
                            chkSyorui(k).Tag = k
                            ' Both controls of a row get the same Integer k in Tag, which lets
                            ' code reading Tag pair a checkbox with its label.
                            lblSyorui(k).Tag = k

                            ''タブオーダーの設定
                            chkSyorui(k).TabStop = True ''タブストップをtrue
                            chkSyorui(k).TabIndex = k

                        Next

                    Catch ex As Exception
                        ' As in the other branch, an error is dropped and Finally resumes layout
                        ' before sizing.
                        Exit Try
                    Finally
                        ''レイアウトのリセットを再開
                        TblPnlShorui.ResumeLayout()
                    End Try
                End With

            End If

            ' Skipped when neither branch ran, which leaves row heights and the table height as
            ' designed.
            If i > 0 Then
                ''パネル内要素をRowHeightの数値に準拠させ、枠のムダな隙間を消す
                For r As Integer = 0 To i - 1
                    ' RowStyles(r) must exist for each r below i; if the collection holds fewer
                    ' styles, the exception goes to the outer Catch and pnlShorui keeps its old
                    ' height.
                    TblPnlShorui.RowStyles(r).Height = RowHeight
                Next
                ' For PrefCode 13 the table becomes 28 * 8 = 224 high and for 22 it becomes 28 *
                ' 16 = 448; the outer panel then adds 15 * 3 = 45 to the table height.
                TblPnlShorui.Height = RowHeight * i
            End If

            ''パネル自体の高さもテーブルレイアウトパネルに準拠させる
            pnlShorui.Height = TblPnlShorui.Height + (15 * 3)

            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' 添付書類一覧のデータをテーブルから読み込む
    ''' </summary>
    ''' <returns>処理成功(True)/失敗(False)</returns>
    Private Function LoadBetsutojiHyoshiData() As Boolean

        ' Returns False on cancel, open failure, an unsupported UseID or an exception. It returns
        ' True otherwise, even when no row matches, and in that case the controls keep their
        ' current values.
        Try
            Cursor.Current = Cursors.WaitCursor             ''カーソルを砂時計にする

            ' The data folder path is stored in gstrDataPath before the lock and open calls.
            gstrDataPath = DataFolderPath
            ' A result above zero means the lock was obtained; zero or less starts the retry
            ' prompt.
            Dim RtnCode As Long = LockPrefCustomMDB()

            If RtnCode <= 0 Then                            ''ロックが行われなかったら
                Do
                    ''確認メッセージ表示;読込中の場合読み込み終了を待つ
                    Dim msgRet As DialogResult = MessageBox.Show(
                            "データベースに接続できません。再接続を行いますか？　",
                            "データ読込", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)

                    ' Any result other than OK, including closing the dialog, ends the load; the
                    ' database has not been opened yet, so only unlock is called.
                    If msgRet <> DialogResult.OK Then  ''キャンセルボタンが選択されたらUnlock & 処理を中止
                        UnLockPrefCustomMDB()
                        Cursor.Current = Cursors.Default
                        Return False
                    End If
                    ' The prompt repeats until the lock result is positive, so the user may retry
                    ' any number of times.
                    RtnCode = LockPrefCustomMDB()
                Loop Until RtnCode > 0
            End If

            ''読込用DB Open
            If Not OpenDBPrefCustom() Then
                ' Only unlock is needed here because the open did not succeed.
                UnLockPrefCustomMDB()
                Cursor.Current = Cursors.Default        ''カーソルをデフォルトに戻す
                Return False
            End If

            Dim NewRecs As New Recordset                    ''Recordsetオブジェクト生成

            Dim tmpDataFileID As Double = GetDataFileID()

            ' Only UseID 1 or 2 reads data; any other value closes, unlocks and returns False
            ' without touching any control.
            If UseID = 1 OrElse UseID = 2 Then
                ' MakeWHERESection's result is followed directly by " AND disabled = 0", so it has
                ' to end in a WHERE condition that the AND can extend; rows whose disabled is not
                ' 0 are excluded.
                Dim SQLstr As String = "SELECT * FROM " & tblName_BETSUTOJI_HYOSHI & MakeWHERESection(DataFileIDStr) & " AND disabled = 0"

                ' The recordset is opened read-only and only its first row is used.
                NewRecs.Open(SQLstr, CNPrefCustom, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()                       ''DB Close
                UnLockPrefCustomMDB()                       ''Unlock
                Cursor.Current = Cursors.Default            ''カーソルをデフォルトに戻す
                Return False
            End If

            ' Neither BOF nor EOF means at least one row matched; with several rows, only the
            ' first is read.
            If Not NewRecs.BOF And Not NewRecs.EOF Then   ''対象レコードが存在する（CurrentDataIDのもので、かつ削除フラグがFalse）
                NewRecs.MoveFirst()

                ''チェックボックス項目...1件のみ
                chkShinki.Checked = LoadCheckState(NewRecs, tFld_Shinki)
                ' The nine application-type boxes are set whether or not they are shown.
                chkKyokaGaeShinki.Checked = LoadCheckState(NewRecs, tFld_KyokaGaeShinki)
                chkHanTokuShinki.Checked = LoadCheckState(NewRecs, tFld_HanTokuShinki)
                chkGyoshuTsuika.Checked = LoadCheckState(NewRecs, tFld_GyoshuTsuika)
                chkKoshin.Checked = LoadCheckState(NewRecs, tFld_Koshin)
                chkHanToku_Gyoshu.Checked = LoadCheckState(NewRecs, tFld_HanToku_Gyoshu)
                chkHanToku_Koshin.Checked = LoadCheckState(NewRecs, tFld_HanToku_Koshin)
                chkGyoshu_Koshin.Checked = LoadCheckState(NewRecs, tFld_Gyoshu_Koshin)
                chkHanToku_Gyoshu_Koshin.Checked = LoadCheckState(NewRecs, tFld_HanToku_Gyoshu_Koshin)

                ' From here each box is set only when Visible is true, and hidden ones keep their
                ' value. In WinForms, Visible reads false while any parent is hidden, so the
                ' form's display state also affects which fields load.
                If chkOffice.Visible Then chkOffice.Checked = LoadCheckState(NewRecs, tFld_Office)
                If chkShihon.Visible Then chkShihon.Checked = LoadCheckState(NewRecs, tFld_Shihon)
                If chkYakuin.Visible Then chkYakuin.Checked = LoadCheckState(NewRecs, tFld_Yakuin)
                If chkShihainin.Visible Then chkShihainin.Checked = LoadCheckState(NewRecs, tFld_Shihainin)
                If chkShiyonin.Visible Then chkShiyonin.Checked = LoadCheckState(NewRecs, tFld_Shiyonin)
                If chkKessan.Visible Then chkKessan.Checked = LoadCheckState(NewRecs, tFld_Kessan)
                If chkKeikan.Visible Then chkKeikan.Checked = LoadCheckState(NewRecs, tFld_Keikan)
                If chkSennin.Visible Then chkSennin.Checked = LoadCheckState(NewRecs, tFld_Sennin)
                If chkKekkaku.Visible Then chkKekkaku.Checked = LoadCheckState(NewRecs, tFld_Kekkaku)
                If chkSyogo.Visible Then chkSyogo.Checked = LoadCheckState(NewRecs, tFld_Syogo)
                If chkOffice_New.Visible Then chkOffice_New.Checked = LoadCheckState(NewRecs, tFld_Office_New)
                If chkOffice_Del.Visible Then chkOffice_Del.Checked = LoadCheckState(NewRecs, tFld_Office_Del)
                If chkOffice_AddGyosyu.Visible Then chkOffice_AddGyosyu.Checked = LoadCheckState(NewRecs, tFld_Office_AddGyosyu)
                If chkOffice_DelGyosyu.Visible Then chkOffice_DelGyosyu.Checked = LoadCheckState(NewRecs, tFld_Office_DelGyosyu)
                If chkJigyonushi.Visible Then chkJigyonushi.Checked = LoadCheckState(NewRecs, tFld_Jigyonushi)
                If chkKokka.Visible Then chkKokka.Checked = LoadCheckState(NewRecs, tFld_Kokka)
                If chkOffice_Tel.Visible Then chkOffice_Tel.Checked = LoadCheckState(NewRecs, tFld_Office_Tel)
                ' Document-box visibility comes from InitPnlShorui, so fields for boxes the
                ' current PrefCode does not show, such as MiTouki and Mibun, are not read.
                If chkDoc_Keikan.Visible Then chkDoc_Keikan.Checked = LoadCheckState(NewRecs, tFld_Doc_Keikan)
                If chkDoc_Keikan_Betsu.Visible Then chkDoc_Keikan_Betsu.Checked = LoadCheckState(NewRecs, tFld_Doc_Keikan_Betsu)
                If chkDoc_Sennin.Visible Then chkDoc_Sennin.Checked = LoadCheckState(NewRecs, tFld_Doc_Sennin)
                If chkDoc_Sennin_Syosyo.Visible Then chkDoc_Sennin_Syosyo.Checked = LoadCheckState(NewRecs, tFld_Doc_Sennin_Syosyo)
                If chkDoc_Jitsumu.Visible Then chkDoc_Jitsumu.Checked = LoadCheckState(NewRecs, tFld_Doc_Jitsumu)
                If chkDoc_Shido.Visible Then chkDoc_Shido.Checked = LoadCheckState(NewRecs, tFld_Doc_Shido)
                If chkDoc_Kokka.Visible Then chkDoc_Kokka.Checked = LoadCheckState(NewRecs, tFld_Doc_Kokka)
                If chkDoc_Shinseisya.Visible Then chkDoc_Shinseisya.Checked = LoadCheckState(NewRecs, tFld_Doc_Shinseisya)
                If chkDoc_Shiyonin.Visible Then chkDoc_Shiyonin.Checked = LoadCheckState(NewRecs, tFld_Doc_Shiyonin)
                If chkDoc_Kabunushi.Visible Then chkDoc_Kabunushi.Checked = LoadCheckState(NewRecs, tFld_Doc_Kabunushi)
                If chkDoc_Tokijiko.Visible Then chkDoc_Tokijiko.Checked = LoadCheckState(NewRecs, tFld_Doc_Tokijiko)
                If chkDoc_Nozei.Visible Then chkDoc_Nozei.Checked = LoadCheckState(NewRecs, tFld_Doc_Nozei)
                If chkDoc_MiTouki.Visible Then chkDoc_MiTouki.Checked = LoadCheckState(NewRecs, tFld_Doc_MiTouki)
                If chkDoc_Mibun.Visible Then chkDoc_Mibun.Checked = LoadCheckState(NewRecs, tFld_Doc_Mibun)
                If chkDoc_ShikakuUtsushi.Visible Then chkDoc_ShikakuUtsushi.Checked = LoadCheckState(NewRecs, tFld_Doc_ShikakuUtsushi)
                If chkDoc_KanriUtsushi.Visible Then chkDoc_KanriUtsushi.Checked = LoadCheckState(NewRecs, tFld_Doc_KanriUtsushi)
                If chkDoc_22no3.Visible Then chkDoc_22no3.Checked = LoadCheckState(NewRecs, tFld_Doc_22no3)
                If chkDoc_22no4.Visible Then chkDoc_22no4.Checked = LoadCheckState(NewRecs, tFld_Doc_22no4)
                If chkDoc_7no2.Visible Then chkDoc_7no2.Checked = LoadCheckState(NewRecs, tFld_Doc_7no2)
                If chkDoc_7no2no1.Visible Then chkDoc_7no2no1.Checked = LoadCheckState(NewRecs, tFld_Doc_7no2no1)
                If chkDoc_7no2no2.Visible Then chkDoc_7no2no2.Checked = LoadCheckState(NewRecs, tFld_Doc_7no2no2)

                ''受付日
                If Not IsDBNull(NewRecs.Fields(tReceptDate).Value) Then txtReceptDate.Text = ConvertToDateFromNum(CStr(NewRecs.Fields(tReceptDate).Value), False, False, False)


            End If

            ' A null receipt date above leaves txtReceptDate unchanged; a non-null value is passed
            ' as a string to ConvertToDateFromNum.
            NewRecs.Close()                                 ''DB CLOSE

            CloseDBPrefCustom()                           ''DB Close
            UnLockPrefCustomMDB()                           ''Unlock

            Cursor.Current = Cursors.Default                ''カーソルをデフォルトに戻す

            Return True                            ''ロード成功（データ削除の有無にかかわらず）

        Catch ex As Exception
            ' The Catch calls close and unlock even when the failure came before the open or the
            ' lock succeeded.
            CloseDBPrefCustom()                           ''DB Close
            UnLockPrefCustomMDB()                           ''Unlock

            Cursor.Current = Cursors.Default                ''カーソルをデフォルトに戻す
            ' Controls set before the error keep their new values, so a False result can follow a
            ' partial load.
            Return False
        End Try

    End Function

End Class

''' <summary>
''' Edits one checklist record for the customer given through SetCustID: a grid of document rows
''' whose last column holds a 0–3 mark and, in the normal layout, a free-text remarks box.
''' SetReCheck picks one of two fixed row layouts before Load. InitPnlSheet builds the grid for that
''' layout, LoadKeishinChoshoData fills it from the table named by tblName_KEISHIN_CHOSHO, and
''' SaveData writes it back through SaveKeishinChoshoData. The row labels are not stored in cells;
''' CellPainting draws them by row index and merges several cells or rows into single bands.
''' Keyboard and mouse handlers keep the current cell in the check column and step over header rows,
''' while bEdit tracks unsaved changes and CurrentPoint holds the base panel's scroll position for
''' several handlers to restore.
''' </summary>
Public Class frmKeishinChosho

    ''' <summary>
    ''' Customer key for this form. It is written to the CustomerID column on each save and is also
    ''' handed to the Y2000 date conversion, to the applicant-entry routine and to PrintCustID
    ''' before printing or previewing.
    ''' </summary>
    Private CustID As Long
    ''' <summary>
    ''' Layout switch. False gives the normal 38-row checklist with a remarks box; True gives the
    ''' 26-row re-examination checklist without one. Column order, row heights, header rows, painted
    ''' labels, key navigation, the field lists used for load and save, and the report titles all
    ''' branch on it, so it has to stay fixed once Load has run.
    ''' </summary>
    Private ReCheck As Boolean

    ''' <summary>
    ''' Base-panel scroll position as AutoScrollPosition reports it, with negative X and Y. It is
    ''' recorded after user scrolling, before a resize and after DispCell scrolls, and it is written
    ''' back negated by Resize and by the grid events that can make the panel jump.
    ''' </summary>
    Private CurrentPoint As System.Drawing.Point
    ''' <summary>
    ''' Load-in-progress flag. Load sets it first and clears it on both the success and the failure
    ''' path; LoadKeishinChoshoData relies on it so that filling txtBiko does not count as an edit.
    ''' </summary>
    Private bLoad As Boolean
    ''' <summary>
    ''' Unsaved-change flag. It is set by typing in the remarks box, by a check combo becoming dirty
    ''' and by dgvDelete, and it is cleared at the start of Load, by a failed Load and by a
    ''' successful SaveData. Closing, printing and previewing ask whether to save only while it is
    ''' True.
    ''' </summary>
    Private bEdit As Boolean
    ''' <summary>
    ''' Designed caption of the form, kept before the file information is appended to the window
    ''' text, so that lblTitle on the sheet shows the bare title.
    ''' </summary>
    Private sDlgTitle As String
    ''' <summary>
    ''' True right after KeyDown has handled Tab or Shift+Tab and has already called DispCell.
    ''' SelectionChanged then skips its own DispCell call, so the panel is not scrolled twice for
    ''' one move. Enter, Up, Down, Left and Right set it back to False.
    ''' </summary>
    Private bPressTab As Boolean
    ''' <summary>
    ''' Name of the text box that has already had its select-all click since it was entered. Only
    ''' txtBiko uses it, and txtBiko_Leave empties it.
    ''' </summary>
    Private sTxtPrevClick As String
    ''' <summary>
    ''' Grid focus state shared by the Leave handler and CellPainting. Leave sets it False when it
    ''' clears the current cell; CellPainting sets it True again after it has moved a restored
    ''' current cell into the check column.
    ''' </summary>
    Private bGotFocus As Boolean
    ''' <summary>
    ''' True between a mouse press on a grid cell and the following release.
    ''' </summary>
    Private bDrag As Boolean
    ''' <summary>
    ''' Row and column of the cell under the last mouse press. CellMouseUp compares them with the
    ''' release position, so a drag that ends on another cell does not open a drop-down.
    ''' </summary>
    Private iClickedRow As Integer
    Private iClickedColumn As Integer

    ''' <summary>
    ''' True after a click has sent F4 to open the current check combo. It is cleared on selection
    ''' change and at the end of an edit, so each newly selected cell opens on its first click and a
    ''' second click on the same cell sends nothing.
    ''' </summary>
    Private bUsedF4 As Boolean

    ''' <summary>
    ''' Column names used for lookups by name. Lookups by name stay valid in both layouts, whereas
    ''' the numeric indexes 1 and 2 swap between the format and supplement columns from one layout
    ''' to the other.
    ''' </summary>
    Private Const sColCheckName As String = "ColCheck"
    Private Const sColTypeName As String = "ColType"
    Private Const sColFormatName As String = "ColFormat"
    Private Const sColHosokuName As String = "ColHosoku"

    ''' <summary>
    ''' Row indexes in the normal layout. Rows 5 and 32 are header rows and have no constant.
    ''' </summary>
    Private Const rNum_KeishinShinseisho As Integer = 1
    Private Const rNum_Kankodaka As Integer = 2
    Private Const rNum_Sonota As Integer = 3
    Private Const rNum_GijutsuShokuin As Integer = 4

    ''' <summary>
    ''' Rows 6 to 31 sit under header row 5. Rows 8 to 10, 11 to 15, 16 to 17, 27 to 29 and 34 to 35
    ''' form groups whose label is painted as one band across the group.
    ''' </summary>
    Private Const rNum_BunsekiKekka As Integer = 6
    Private Const rNum_OldKeishinKekka As Integer = 7
    Private Const rNum_KojiKeireki As Integer = 8
    Private Const rNum_Keiyakusho As Integer = 9
    Private Const rNum_KeiyakuKakunin As Integer = 10
    Private Const rNum_ShikakuKakunin As Integer = 11
    Private Const rNum_KanriGijutsusha As Integer = 12
    Private Const rNum_KinmuJittaiShomei As Integer = 13

    ''' <summary>
    ''' Row 14 is read and written last in the normal field lists, after the remarks text, even
    ''' though it lies between rows 13 and 15 on the sheet. The order of the calls does not change
    ''' which field meets which row.
    ''' </summary>
    Private Const rNum_ShukkinKyuyo As Integer = 14
    Private Const rNum_KeizokuKoyo As Integer = 15
    Private Const rNum_HiHokenDaicho As Integer = 16
    Private Const rNum_HokenNofuShomei As Integer = 17
    Private Const rNum_ShakaiHokenKanyu As Integer = 18
    Private Const rNum_KentaikyoKanyu As Integer = 19
    Private Const rNum_TaishokuIchijikin As Integer = 20
    Private Const rNum_KigyoNenkin As Integer = 21
    Private Const rNum_HoteigaiRosai As Integer = 22
    ''' <summary>
    ''' Besides naming row 23 of the normal layout, this value is used by IsHeaderRow, CellPainting
    ''' and KeyDown as the index of the re-examination header row, so changing it would also move
    ''' that header.
    ''' </summary>
    Private Const rNum_SaiseiKigyo As Integer = 23
    Private Const rNum_BosaiKyotei As Integer = 24
    Private Const rNum_KansaJushin As Integer = 25
    ''' <summary>
    ''' Its value, 26, is also used in AdjustDgvKeishinChoshoDataHeight as the re-examination row
    ''' count, so renumbering this row would change that threshold.
    ''' </summary>
    Private Const rNum_KeiriJimu As Integer = 26
    Private Const rNum_KikaiIchiran As Integer = 27
    Private Const rNum_ShoyuLeaseKeiyaku As Integer = 28
    Private Const rNum_JishukensaKiroku As Integer = 29
    Private Const rNum_ISO_Shomei As Integer = 30

    ''' <summary>
    ''' Row 31 is the last row before header row 32, and the navigation code uses this constant to
    ''' step over that header. Row 33, named by rNum_OldKeishinHikae, is the first row after it.
    ''' </summary>
    Private Const rNum_Shoshi As Integer = 31
    Private Const rNum_OldKeishinHikae As Integer = 33
    Private Const rNum_KakuteiShinkoku_ShotokuZei As Integer = 34
    Private Const rNum_KakuteiShinkoku_ShohiZei As Integer = 35
    Private Const rNum_KessanHenko As Integer = 36
    Private Const rNum_UkeoiDaikinNyukin As Integer = 37

    ''' <summary>
    ''' Row indexes in the re-examination layout. Rows 5 and 23 are header rows and have no
    ''' constant.
    ''' </summary>
    Private Const rNum_Re_KeishinShinseisho As Integer = 1
    Private Const rNum_Re_Kankodaka As Integer = 2
    Private Const rNum_Re_Sonota As Integer = 3
    Private Const rNum_Re_GijutsuShokuin As Integer = 4

    ''' <summary>
    ''' Rows 6 to 22 sit under header row 5. Rows 8 to 18 share one painted type band, and within
    ''' them rows 9 to 17 are split into supplement bands of two or three rows.
    ''' </summary>
    Private Const rNum_Re_OldKeishinShinseisho As Integer = 6
    Private Const rNum_Re_BunsekiKekka As Integer = 7
    Private Const rNum_Re_KinmuJittaiShomei As Integer = 8

    Private Const rNum_Re_Shaho_Koho_HokenKettei As Integer = 9
    Private Const rNum_Re_Shaho_Koho_HiHokenDaicho As Integer = 10
    Private Const rNum_Re_Shaho_HokenKettei As Integer = 11
    Private Const rNum_Re_Shaho_Hokensho As Integer = 12
    Private Const rNum_Re_Shaho_HiHokenDaicho As Integer = 13
    Private Const rNum_Re_Koho_Hokensho As Integer = 14
    Private Const rNum_Re_Koho_HiHokenDaicho As Integer = 15
    Private Const rNum_Re_Other_Hokensho As Integer = 16
    Private Const rNum_Re_Other_KinmuKakunin As Integer = 17

    Private Const rNum_Re_KeizokuKoyo As Integer = 18
    Private Const rNum_Re_KikaiIchiran As Integer = 19
    Private Const rNum_Re_ShoyuLeaseKeiyaku As Integer = 20
    Private Const rNum_Re_JishukensaKiroku As Integer = 21
    Private Const rNum_Re_ISO_Shomei As Integer = 22

    ''' <summary>
    ''' Rows 24 and 25 follow header row 23. The navigation code treats row 22 as the last row
    ''' before that header and row 24 as the first row after it.
    ''' </summary>
    Private Const rNum_Re_ShinseiShoruiFukuhon As Integer = 24
    Private Const rNum_Re_HenshinFuto As Integer = 25

    ''' <summary>
    ''' Each check field stores 0–3, matching the values of the check combo.
    ''' </summary>
    Private Const tblName_KEISHIN_CHOSHO As String = "t29_KEISHIN_CHOSHO"
    ''' <summary>
    ''' Each field name pairs with the rNum_ constant of the same suffix. LoadKeishinChoshoData and
    ''' SaveKeishinChoshoData pass these pairs explicitly, so a new row needs a field constant here,
    ''' a row constant and a line in both lists.
    ''' </summary>
    Private Const tFld_KeishinShinseisho As String = "KeishinShinseisho"
    Private Const tFld_Kankodaka As String = "Kankodaka"
    Private Const tFld_Sonota As String = "Sonota"
    Private Const tFld_GijutsuShokuin As String = "GijutsuShokuin"
    Private Const tFld_BunsekiKekka As String = "BunsekiKekka"
    Private Const tFld_OldKeishinKekka As String = "OldKeishinKekka"
    Private Const tFld_KojiKeireki As String = "KojiKeireki"
    Private Const tFld_Keiyakusho As String = "Keiyakusho"
    Private Const tFld_KeiyakuKakunin As String = "KeiyakuKakunin"
    Private Const tFld_ShikakuKakunin As String = "ShikakuKakunin"
    Private Const tFld_KanriGijutsusha As String = "KanriGijutsusha"
    Private Const tFld_KinmuJittaiShomei As String = "KinmuJittaiShomei"

    Private Const tFld_ShukkinKyuyo As String = "ShukkinKyuyo"
    Private Const tFld_KeizokuKoyo As String = "KeizokuKoyo"
    Private Const tFld_HiHokenDaicho As String = "HiHokenDaicho"
    Private Const tFld_HokenNofuShomei As String = "HokenNofuShomei"
    Private Const tFld_ShakaiHokenKanyu As String = "ShakaiHokenKanyu"
    Private Const tFld_KentaikyoKanyu As String = "KentaikyoKanyu"
    Private Const tFld_TaishokuIchijikin As String = "TaishokuIchijikin"
    Private Const tFld_KigyoNenkin As String = "KigyoNenkin"
    Private Const tFld_HoteigaiRosai As String = "HoteigaiRosai"
    Private Const tFld_SaiseiKigyo As String = "SaiseiKigyo"
    Private Const tFld_BosaiKyotei As String = "BosaiKyotei"
    Private Const tFld_KansaJushin As String = "KansaJushin"
    Private Const tFld_KeiriJimu As String = "KeiriJimu"
    Private Const tFld_KikaiIchiran As String = "KikaiIchiran"
    Private Const tFld_ShoyuLeaseKeiyaku As String = "ShoyuLeaseKeiyaku"
    Private Const tFld_JishukensaKiroku As String = "JishukensaKiroku"
    Private Const tFld_ISO_Shomei As String = "ISO_Shomei"

    Private Const tFld_Shoshi As String = "Shoshi"
    Private Const tFld_OldKeishinHikae As String = "OldKeishinHikae"
    Private Const tFld_KakuteiShinkoku_ShotokuZei As String = "KakuteiShinkoku_ShotokuZei"
    Private Const tFld_KakuteiShinkoku_ShohiZei As String = "KakuteiShinkoku_ShohiZei"
    Private Const tFld_KessanHenko As String = "KessanHenko"
    Private Const tFld_UkeoiDaikinNyukin As String = "UkeoiDaikinNyukin"
    ''' <summary>
    ''' Remarks text field, read with LoadData and written with UpdateData. Only the normal layout
    ''' reads or writes it.
    ''' </summary>
    Private Const tFld_Biko As String = "Biko"

    ''' <summary>
    ''' The re-examination fields sit in the same table row as the normal fields, so one record
    ''' carries the marks of both layouts, and each layout touches only its own set.
    ''' </summary>
    Private Const tFld_Re_KeishinShinseisho As String = "Re_KeishinShinseisho"
    Private Const tFld_Re_Kankodaka As String = "Re_Kankodaka"
    Private Const tFld_Re_Sonota As String = "Re_Sonota"
    Private Const tFld_Re_GijutsuShokuin As String = "Re_GijutsuShokuin"
    Private Const tFld_Re_OldKeishinShinseisho As String = "Re_OldKeishinShinseisho"
    Private Const tFld_Re_BunsekiKekka As String = "Re_BunsekiKekka"
    Private Const tFld_Re_KinmuJittaiShomei As String = "Re_KinmuJittaiShomei"

    Private Const tFld_Re_Shaho_Koho_HokenKettei As String = "Re_Shaho_Koho_HokenKettei"
    Private Const tFld_Re_Shaho_Koho_HiHokenDaicho As String = "Re_Shaho_Koho_HiHokenDaicho"
    Private Const tFld_Re_Shaho_HokenKettei As String = "Re_Shaho_HokenKettei"
    Private Const tFld_Re_Shaho_Hokensho As String = "Re_Shaho_Hokensho"
    Private Const tFld_Re_Shaho_HiHokenDaicho As String = "Re_Shaho_HiHokenDaicho"
    Private Const tFld_Re_Koho_Hokensho As String = "Re_Koho_Hokensho"
    Private Const tFld_Re_Koho_HiHokenDaicho As String = "Re_Koho_HiHokenDaicho"
    Private Const tFld_Re_Other_Hokensho As String = "Re_Other_Hokensho"
    Private Const tFld_Re_Other_KinmuKakunin As String = "Re_Other_KinmuKakunin"

    Private Const tFld_Re_KeizokuKoyo As String = "Re_KeizokuKoyo"
    Private Const tFld_Re_KikaiIchiran As String = "Re_KikaiIchiran"
    Private Const tFld_Re_ShoyuLeaseKeiyaku As String = "Re_ShoyuLeaseKeiyaku"
    Private Const tFld_Re_JishukensaKiroku As String = "Re_JishukensaKiroku"
    Private Const tFld_Re_ISO_Shomei As String = "Re_ISO_Shomei"

    Private Const tFld_Re_ShinseiShoruiFukuhon As String = "Re_ShinseiShoruiFukuhon"
    Private Const tFld_Re_HenshinFuto As String = "Re_HenshinFuto"

    ''' <summary>
    ''' CustID and ReCheck must be assigned through SetCustID and SetReCheck before the form is
    ''' shown. Layout, load, save and print all branch on them.
    ''' </summary>
    Private Sub frmKeishinChosho_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' bLoad stays True until the end. Text and cell changes made while filling the form
            ' then do not set bEdit, and Resize does not run.
            bLoad = True
            ' bEdit starts False, so a freshly loaded form closes without a save prompt.
            bEdit = False
            bPressTab = False
            ' bGotFocus starts True, so CellPainting does not try to move a current cell until the
            ' grid has lost focus once.
            bGotFocus = True

            bDrag = False

            bUsedF4 = False

            'フォームが画面より大きい場合はサイズを変更します
            Dim screenSize As Rectangle
            screenSize = Screen.PrimaryScreen.WorkingArea
            If Me.Width > screenSize.Width Then
                Me.Width = screenSize.Width
            End If
            If Me.Height > screenSize.Height Then
                Me.Height = screenSize.Height
            End If

            ' The bare title is kept for lblTitle; only the window caption gets the file
            ' information appended.
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            InitMnu()
            InitTlb()

            ' InitPnlSheet creates the grid rows, so it has to run before the load writes check
            ' values by row index. It also maximizes the form, and the Resize handler ignores that
            ' while bLoad is True.
            InitPnlSheet()

            'Y2000関連の変換処理
            Using cvtErrDate As New ConvertErrorDate
                ' The conversion is keyed by this customer and the table name, and it completes
                ' and is disposed before the record is read below.
                cvtErrDate.CustID = CustID
                cvtErrDate.ConvertDate(tblName_KEISHIN_CHOSHO)
            End Using

            ' A False return only shows a warning; the form stays open with the check cells still
            ' at their initial 0.
            If LoadKeishinChoshoData() = False Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            End If

            ' Clearing and reselecting puts focus in the grid. The current cell is then set to row
            ' 1 because row 0 is a header.
            dgvKeishinChoshoData.CurrentCell = Nothing
            dgvKeishinChoshoData.[Select]()

            dgvKeishinChoshoData.CurrentCell = dgvKeishinChoshoData(sColCheckName, 1)

            bLoad = False

        Catch ex As Exception

            ' A failure still clears bLoad. The partly loaded form is closed without saving, so
            ' its defaults never replace the stored record.
            bLoad = False
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Runs for the menu and toolbar exit commands and for the window's own close, because each of
    ''' them goes through Close.
    ''' </summary>
    Private Sub frmKeishinChosho_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Commits a combo value still being edited, so it counts toward bEdit and is included in
        ' the save.
        dgvKeishinChoshoData.EndEdit()

        ' With no edits the form closes without a prompt. A No answer also lets it close, and the
        ' edits are discarded.
        If bEdit = True Then

            Dim result As DialogResult
            result = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Exclamation)

            If result = Windows.Forms.DialogResult.Yes Then

                ' If the save fails, SaveData shows the error and the form stays open.
                If SaveData() = False Then e.Cancel = True

            ElseIf result = Windows.Forms.DialogResult.Cancel Then

                ' Cancel keeps the form open with the edits intact.
                e.Cancel = True

            End If

        End If

    End Sub

    Private Sub frmKeishinChosho_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ' Records the panel's scroll position. Resize, CellEnter, CellBeginEdit and
        ' CurrentCellDirtyStateChanged restore it.
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub
    ''' <summary>
    ''' Re-centres the sheet in the base panel and restores the scroll position recorded before the
    ''' resize.
    ''' </summary>
    Private Sub frmKeishinChosho_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            ' Skipped while minimized and while loading; during load, InitPnlSheet does the same
            ' layout.
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then
                Exit Sub
            End If
            ' AutoScroll is off while the sheet moves so the panel does not scroll during
            ' repositioning. It is switched back on afterwards.
            pnlBase.AutoScroll = False
            '一覧表の高さを再設定します
            If bLoad = False And Me.Visible = True Then
                ' The sheet height is recomputed from the new base-panel height before centring,
                ' because the centring below uses pnlSheet's size.
                AdjustDgvKeishinChoshoDataHeight()
            End If
            With pnlSheet
                ' The sheet is centred only when the panel exceeds it by more than 40 pixels;
                ' otherwise it is pinned 20 pixels from the edge. For example, a panel 1000 wide
                ' and a sheet 755 wide give a left of 122.
                If pnlBase.Width > .Width + 40 Then
                    .Left = (pnlBase.Width - .Width) \ 2
                Else
                    .Left = 20
                End If
                If pnlBase.Height > .Height + 40 Then
                    ' Vertically the same rule applies. A 900-pixel panel and a 700-pixel sheet
                    ' give a top of 100 before the 8-pixel adjustment below.
                    .Top = (pnlBase.Height - .Height) \ 2
                Else
                    .Top = 20
                End If
                ' When only one axis is centred, that axis moves 8 pixels back. When both axes are
                ' pinned, the sheet moves to 10,10.
                If .Left > 20 And .Top = 20 Then
                    .Left = .Left - 8
                End If
                If .Left = 20 And .Top > 20 Then
                    .Top = .Top - 8
                End If
                If .Left = 20 And .Top = 20 Then
                    .Left = 10
                    .Top = 10
                End If
                ' The shadow panel sits 10 pixels to the right of and below the sheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
            ' AutoScrollPosition reads back negative offsets but is set with positive ones, so the
            ' recorded point is negated.
            pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' User scrolling and the mouse wheel keep CurrentPoint current, so the next restore returns
    ''' the panel to where the user left it.
    ''' </summary>
    Private Sub pnlBase_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnlBase.Scroll
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub pnlBase_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlBase.MouseWheel
        CurrentPoint = pnlBase.AutoScrollPosition
    End Sub

    Private Sub txtBiko_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles txtBiko.Enter
        Try
            With txtBiko
                ' The remarks box takes Japanese input in hiragana, while the grid disables the
                ' IME when a cell is entered.
                .ImeMode = ImeMode.Hiragana
                .SelectAll()
            End With
        Catch ex As Exception

        End Try
    End Sub


    Private Sub txtBiko_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBiko.Leave
        ' Cleared so the first click after the box is re-entered selects all the text again.
        sTxtPrevClick = ""
    End Sub

    Private Sub txtBiko_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBiko.Click
        Try
            With txtBiko
                ' Only the first click after entering selects everything; later clicks place the
                ' caret normally.
                If .Name <> sTxtPrevClick Then
                    sTxtPrevClick = .Name
                    .SelectAll()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtBiko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBiko.KeyDown
        'Key操作でコントロールを移動する
        ControlKeyDown(e, True)
    End Sub
    Private Sub txtBiko_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBiko.KeyPress
        ' Enter and Escape are marked handled so the single-line box takes no action on them.
        ' Focus movement is handled in KeyDown.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
        ElseIf Asc(e.KeyChar) = 27 Then         'Escapeキー
            e.Handled = True
        End If
    End Sub
    Private Sub txtBiko_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBiko.TextChanged
        ' Text set while loading does not count as an edit.
        If bLoad = False Then
            bEdit = True
        End If
    End Sub

    Private Sub btnInputShinseisha_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputShinseisha.Click

        ' Opens the shared applicant-entry routine for this customer. Nothing on this form is
        ' saved before the call or reloaded after it.
        InputShinseishaData(CustID, "", 0)

    End Sub
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click, tlbBtnExit.Click

        ' Closing goes through FormClosing, which asks about unsaved edits.
        Me.Close()

    End Sub

    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click, tlbBtnSave.Click

        ' Commits an open combo edit first, so the value the user just picked is in the cell when
        ' SaveColCheck reads it.
        dgvKeishinChoshoData.EndEdit()

        ' The result is not used here. SaveData has already reported any failure, and after a
        ' success bEdit is False.
        SaveData()

    End Sub

    Private Sub mnuFilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, tlbBtnPrint.Click

        ' The same commit as before saving, so a pending combo choice counts toward bEdit before
        ' the prompt.
        dgvKeishinChoshoData.EndEdit()

        If bEdit = True Then

            Dim result As DialogResult
            result = MessageBox.Show("編集されたデータを保存してから印刷を行いますか？", "印刷前データ保存", Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Exclamation)

            ' Yes saves first, No prints without saving, and Cancel returns without printing.
            If result = Windows.Forms.DialogResult.Yes Then

                ' A failed save stops the print.
                If SaveData() = False Then

                    Exit Sub

                End If

            ElseIf result = Windows.Forms.DialogResult.Cancel Then

                Exit Sub

            End If

        End If

        '印刷処理
        PrintRootForm = Me
        ' These shared globals are set just before PrintPreview is called, naming this form and
        ' its customer.
        PrintCustID = CustID

        ' Each layout passes its own pair of report titles. The first argument is True here and
        ' False in the preview handler; the last argument is False in both.
        If ReCheck = True Then
            PrintPreview(True, "*経営規模等評価申請書審査調書【再審査用】*", "*経営規模等評価申請書審査調書*再審査*", False)
        Else
            PrintPreview(True, "*経営規模等評価申請書審査調書（知事許可用）*", "*経営規模等評価申請書審査調書*知事許可*", False)
        End If

    End Sub
    Private Sub mnuFilePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilePreview.Click, tlbBtnPreview.Click

        ' Mirrors the print handler: commit the edit, offer to save, set the print globals, then
        ' call PrintPreview with False as its first argument.
        dgvKeishinChoshoData.EndEdit()

        If bEdit = True Then

            Dim result As DialogResult
            result = MessageBox.Show("編集されたデータを保存してから印刷プレビューを表示しますか？", "印刷プレビュー前データ保存", Windows.Forms.MessageBoxButtons.YesNoCancel, Windows.Forms.MessageBoxIcon.Exclamation)

            If result = Windows.Forms.DialogResult.Yes Then

                If SaveData() = False Then

                    Exit Sub

                End If

            ElseIf result = Windows.Forms.DialogResult.Cancel Then

                Exit Sub

            End If

        End If

        '印刷プレビュー処理
        PrintRootForm = Me
        PrintCustID = CustID

        If ReCheck = True Then
            PrintPreview(False, "*経営規模等評価申請書審査調書【再審査用】*", "*経営規模等評価申請書審査調書*再審査*", False)
        Else
            PrintPreview(False, "*経営規模等評価申請書審査調書（知事許可用）*", "*経営規模等評価申請書審査調書*知事許可*", False)
        End If

    End Sub
    Private Sub InitMnu()

        Try

            ' Images are looked up by key in a shared image list. Any exception is swallowed, so a
            ' failure leaves the remaining menu items without images instead of stopping the load.
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images.Item("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images.Item("IDM_MNUFILEEXIT")
            End With

        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitTlb()

        Try

            ' The same images as the menu, applied to the matching toolbar buttons.
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images.Item("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images.Item("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images.Item("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images.Item("IDM_MNUFILEPREV")
            End With

        Catch ex As Exception

        End Try

    End Sub

    Private Sub InitPnlSheet()

        ' The re-examination layout has no remarks line, and AdjustDgvKeishinChoshoDataHeight
        ' places nothing under the grid for that layout.
        If ReCheck = True Then
            lblBiko.Visible = False
            txtBiko.Visible = False
        End If

        ' The grid is built and sized first, because the centring below works from pnlSheet's
        ' final size.
        InitDgvKeishinChoshoData()

        pnlBase.Dock = DockStyle.Fill
        ' Maximizing raises Resize, which returns at once while bLoad is True, so the same
        ' centring is done inline here.
        Me.WindowState = FormWindowState.Maximized

        pnlBase.AutoScroll = False
        With pnlSheet
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 20
            End If
            If .Left > 20 And .Top = 20 Then
                .Left = .Left - 8
            End If
            If .Left = 20 And .Top > 20 Then
                .Top = .Top - 8
            End If
            If .Left = 20 And .Top = 20 Then
                .Left = 10
                .Top = 10
            End If
            ' Here the shadow also takes the sheet's size. Resize only moves it, and
            ' AdjustDgvKeishinChoshoDataHeight keeps its height in step.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' The title is centred within the sheet, or placed 20 pixels in when it is wider. A
            ' 755-pixel sheet and a 300-pixel label give a left of 227.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The backing panel has the label's size and is offset 5 pixels right and down, so it
            ' sits behind the title as a shadow.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With
        pnlBase.AutoScroll = True

    End Sub

    ''' <summary>
    ''' Builds the four columns and the fixed rows for the layout chosen by ReCheck, so ReCheck must
    ''' be set before the form loads. The normal layout has 38 rows (0–37); the re-examination
    ''' layout has 26 (0–25). Row indexes must match the rNum_ and rNum_Re_ constants.
    ''' </summary>
    Private Sub InitDgvKeishinChoshoData()

        Try

            ' The wait cursor is restored on both the success path and the failure path.
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim i As Integer
            Dim dgvClmnText As DataGridViewTextBoxColumn
            Dim dgvClmnCombo As DataGridViewComboBoxColumn
            Dim dStateData As DataTable
            ' Check values are 0 blank, 1 ○, 2 × and 3 －. These integers are what LoadColCheck and
            ' SaveColCheck store in the table.
            dStateData = New DataTable("CheckState")
            With dStateData
                .Columns.Add("Display", GetType(System.String))
                .Columns.Add("Value", GetType(System.Int32))
                .Rows.Add(New Object() {"", 0})
                .Rows.Add(New Object() {ChrW(&H25CB), 1})           '○
                .Rows.Add(New Object() {ChrW(&HD7), 2})             '×
                .Rows.Add(New Object() {ChrW(&HFF0D), 3})           '－

            End With

            ' Columns are not generated from a data source; the four columns added below are built
            ' by hand.
            dgvKeishinChoshoData.AutoGenerateColumns = False

            ' Column headers are hidden and shrunk, and row 0 is painted as the heading instead.
            dgvKeishinChoshoData.ColumnHeadersHeight = 4
            dgvKeishinChoshoData.ColumnHeadersVisible = False

            ' Users cannot add, delete or resize rows. The row count and heights must stay as
            ' built, because row indexes are hard-coded throughout and the painting offsets assume
            ' the heights set here.
            dgvKeishinChoshoData.AllowUserToAddRows = False
            dgvKeishinChoshoData.AllowUserToDeleteRows = False
            dgvKeishinChoshoData.AllowUserToResizeRows = False
            ' Set before any rows are added so each new row starts 30 pixels high. The template is
            ' scaled for DPI separately further down.
            dgvKeishinChoshoData.RowTemplate.Height = 30
            dgvKeishinChoshoData.RowHeadersWidth = 4
            dgvKeishinChoshoData.RowHeadersVisible = False
            dgvKeishinChoshoData.GridColor = Color.Black
            ' With MultiSelect off, at most one cell is selected, so dgvDelete clears only the
            ' current check cell.
            dgvKeishinChoshoData.ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            dgvKeishinChoshoData.MultiSelect = False

            dgvClmnText = New DataGridViewTextBoxColumn
            With dgvClmnText
                .DataPropertyName = sColTypeName
                .Name = sColTypeName
                .HeaderText = ""
                ' Widths before DPI scaling are 140, 400, 90 and 60 in the normal layout and 90,
                ' 450, 90 and 60 in the re-examination layout; both add up to 690.
                If ReCheck = True Then
                    .Width = 90
                Else
                    .Width = 140
                End If
                .SortMode = DataGridViewColumnSortMode.NotSortable
                ' The three text columns are read-only and hold no values. CellPainting draws all
                ' of their text.
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Transparent selection colours keep a selected label cell from showing the
                ' highlight.
                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
            End With
            dgvKeishinChoshoData.Columns.Add(dgvClmnText)
            dgvKeishinChoshoData.Columns(dgvKeishinChoshoData.Columns.Count - 1).Resizable = DataGridViewTriState.[False]

            dgvClmnText = New DataGridViewTextBoxColumn
            With dgvClmnText
                .DataPropertyName = sColFormatName
                .Name = sColFormatName
                .HeaderText = ""
                If ReCheck = True Then
                    .Width = 450
                Else
                    .Width = 400
                End If
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
            End With
            dgvKeishinChoshoData.Columns.Add(dgvClmnText)
            dgvKeishinChoshoData.Columns(dgvKeishinChoshoData.Columns.Count - 1).Resizable = DataGridViewTriState.False

            dgvClmnText = New DataGridViewTextBoxColumn
            With dgvClmnText
                .DataPropertyName = sColHosokuName
                .Name = sColHosokuName
                .HeaderText = ""
                .Width = 90
                .SortMode = DataGridViewColumnSortMode.NotSortable
                .ReadOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                .DefaultCellStyle.SelectionBackColor = Color.Transparent
                .DefaultCellStyle.SelectionForeColor = SystemColors.ControlText
            End With
            ' In the re-examination layout the supplement column is inserted before the format
            ' column, giving Type, Hosoku, Format, Check. The normal layout is Type, Format,
            ' Hosoku, Check. In both, the check column is index 3, which the numeric dgv(3, n)
            ' indexing below relies on.
            If ReCheck = True Then
                ' At this point only Type and Format exist, so Count - 1 is 1. The supplement
                ' column is inserted at index 1, and Count - 2 afterwards also refers to index 1.
                dgvKeishinChoshoData.Columns.Insert(dgvKeishinChoshoData.Columns.Count - 1, dgvClmnText)
                dgvKeishinChoshoData.Columns(dgvKeishinChoshoData.Columns.Count - 2).Resizable = DataGridViewTriState.False
            Else
                dgvKeishinChoshoData.Columns.Add(dgvClmnText)
                dgvKeishinChoshoData.Columns(dgvKeishinChoshoData.Columns.Count - 1).Resizable = DataGridViewTriState.False
            End If


            dgvClmnCombo = New DataGridViewComboBoxColumn
            With dgvClmnCombo
                .DataPropertyName = sColCheckName
                ' The combo's DataSource is the CheckState table, so the cell values are the Value
                ' integers and the cells show the Display symbols.
                .DataSource = dStateData
                .ValueMember = "Value"
                .DisplayMember = "Display"
                .Name = sColCheckName
                .HeaderText = ""
                .Width = 60
                ' Only the current cell shows the drop-down button; the other check cells show
                ' just the symbol.
                .DisplayStyleForCurrentCellOnly = True
                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End With
            dgvKeishinChoshoData.Columns.Add(dgvClmnCombo)
            dgvKeishinChoshoData.Columns(dgvKeishinChoshoData.Columns.Count - 1).Resizable = DataGridViewTriState.False

            If ReCheck = True Then

                ' Rows given extra height hold labels that wrap onto several lines. The band
                ' offsets in CellPainting count these extra pixels, so change both together.
                For i = 0 To 25
                    ' Each Rows.Add uses RowTemplate.Height, which is still 30 here, before DPI
                    ' scaling.
                    dgvKeishinChoshoData.Rows.Add()
                    Select Case i
                        Case 18
                            ' Row 18 is the continued-employment row, whose label is drawn on two
                            ' lines. At 96 DPI it becomes 50 pixels high.
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                    End Select
                    ' Every check cell starts at 0, so rows with no stored value load as blank.
                    dgvKeishinChoshoData(sColCheckName, i).Value = 0
                Next i
                ' Header rows get a read-only check cell and a transparent selection highlight.
                dgvKeishinChoshoData(3, 0).ReadOnly = True
                dgvKeishinChoshoData(3, 5).ReadOnly = True
                dgvKeishinChoshoData(3, 23).ReadOnly = True
                dgvKeishinChoshoData.Rows(0).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent
                dgvKeishinChoshoData.Rows(5).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent
                dgvKeishinChoshoData.Rows(23).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent

            Else

                For i = 0 To 37
                    dgvKeishinChoshoData.Rows.Add()
                    Select Case i
                        Case 9
                            ' Nine rows are taller: 20 extra pixels on rows 9, 10, 15, 20, 34 and
                            ' 37, 40 on rows 18 and 22, and 30 on row 29, which is 230 extra
                            ' pixels in all at 96 DPI. The extras above a band's first row are
                            ' hard-coded in CellPainting.
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                        Case 10
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                        Case 15
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                        Case 18
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 40
                        Case 20
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                        Case 22
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 40
                        Case 29
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 30
                        Case 34
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                        Case 37
                            dgvKeishinChoshoData.Rows.Item(i).Height = dgvKeishinChoshoData.Rows.Item(i).Height + 20
                    End Select
                    ' Header rows also get 0 here; their check cells are made read-only below.
                    dgvKeishinChoshoData(sColCheckName, i).Value = 0
                Next i
                dgvKeishinChoshoData(3, 0).ReadOnly = True
                dgvKeishinChoshoData(3, 5).ReadOnly = True
                dgvKeishinChoshoData(3, 32).ReadOnly = True
                dgvKeishinChoshoData.Rows(0).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent
                dgvKeishinChoshoData.Rows(5).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent
                dgvKeishinChoshoData.Rows(32).DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Transparent

            End If

            With dgvKeishinChoshoData
                ' Screen DPI is read from a Graphics created on the form, and that Graphics is
                ' disposed after use.
                Dim gg As System.Drawing.Graphics = Me.CreateGraphics()

                '行の高さを設定
                .RowTemplate.Height = CInt(.RowTemplate.Height * (gg.DpiY / 96))
                For i = 0 To .Rows.Count - 1
                    ' The extra heights were added before this step, so they are scaled with their
                    ' rows. CellPainting scales its fixed extra-pixel offsets by the same ratio.
                    .Rows(i).Height = CInt(.Rows(i).Height * (gg.DpiY / 96))
                Next
                '列幅を設定
                For i = 0 To .Columns.Count - 1
                    ' Widths scale with the horizontal DPI. At 120 DPI the 140-pixel type column
                    ' becomes 175.
                    .Columns(i).Width = CInt(.Columns(i).Width * (gg.DpiX / 96))
                Next
                gg.Dispose()
            End With

            ' The form is first made as tall as the working area, so the grid is sized against the
            ' most room available. The form is then shrunk to fit the sheet.
            With [System].Windows.Forms.Screen.PrimaryScreen.WorkingArea
                Me.Height = .Height
                ' With the form exactly as tall as the area, this Top is 0.
                Me.Top = (.Height - Me.Height) \ 2
            End With

            ' The grid, sheet and remarks line are sized against that full height.
            AdjustDgvKeishinChoshoDataHeight()

            ' The height is 34 pixels plus the menu, the toolbar, the sheet and a 40-pixel margin.
            ' With a 24-pixel menu, a 50-pixel toolbar and a 600-pixel sheet, the form is 748
            ' pixels tall.
            Me.Height = 34 + mnuKeishinChosho.Height + tlbKeishinChosho.Height + pnlSheet.Height + 40
            ' Centres the form vertically. With a 1040-pixel working area and the 748-pixel form
            ' above, Top is 146.
            Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) \ 2

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Sizes the grid to the whole rows that fit in the sheet, then resizes the sheet around it and
    ''' centres the grid horizontally.
    ''' </summary>
    Private Sub AdjustDgvKeishinChoshoDataHeight()

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With dgvKeishinChoshoData

                ' The sheet may take the base panel's height less a 40-pixel margin. It is shrunk
                ' back to fit its content further down.
                pnlSheet.Height = pnlBase.Height - 40

                Dim sHeight As Integer
                Dim i As Integer

                ' The starting height is 3 pixels plus five template rows. Rows from index 6 on
                ' are then added one at a time.
                sHeight = 3 + (.RowTemplate.Height * 5)

                If ReCheck = True Then
                    For i = 6 To 25
                        ' In the re-examination layout, rows 6 to 25 are tried in order.
                        sHeight = sHeight + .Rows(i).Height
                        ' 140 pixels of the sheet are kept for the title and button above the
                        ' grid; the normal layout keeps 210, which also leaves room for the
                        ' remarks line. The row that would overflow is taken back out, so the grid
                        ' shows whole rows and scrolls for the rest.
                        If sHeight + 140 > pnlSheet.Height Then
                            sHeight = sHeight - .Rows(i).Height
                            Exit For
                        End If
                    Next
                    .Height = sHeight
                    ' Without a remarks line, the sheet ends 25 pixels below the grid.
                    pnlSheet.Height = .Bottom + 25
                Else
                    ' At 96 DPI with a 900-pixel base panel, the sheet may take 860 pixels, so
                    ' rows may be added while sHeight stays within 650. From 153, rows 6 to 18
                    ' bring it to 643; row 19 would give 673, so it is taken back out and the loop
                    ' stops at 643.
                    For i = 6 To 37
                        sHeight = sHeight + .Rows(i).Height
                        If sHeight + 210 > pnlSheet.Height Then
                            sHeight = sHeight - .Rows(i).Height
                            Exit For
                        End If
                    Next
                    ' The normal grid is 10 pixels taller than the rows counted; in the example
                    ' above it is 653 high.
                    .Height = sHeight + 10
                    ' The remarks label sits 25 pixels under the grid, and the text box is centred
                    ' on the label's height.
                    lblBiko.Top = .Bottom + 25
                    txtBiko.Top = lblBiko.Top + (lblBiko.Height - txtBiko.Height) \ 2
                    ' The sheet then ends 25 pixels below the remarks label.
                    pnlSheet.Height = lblBiko.Bottom + 25
                End If

                ' The shadow height follows the final sheet height.
                pnlShadow.Height = pnlSheet.Height

                ' The width is rebuilt from the four column widths after DPI scaling, so a column
                ' width change needs no edit here.
                .Width = dgvKeishinChoshoData.Columns(sColTypeName).Width
                .Width = .Width + dgvKeishinChoshoData.Columns(sColFormatName).Width
                .Width = .Width + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                .Width = .Width + dgvKeishinChoshoData.Columns(sColCheckName).Width

                ' A grid shorter than about its full content is treated as showing a vertical
                ' scroll bar, so 20 pixels are added to the width. Otherwise 3 pixels are added.
                ' rNum_KeiriJimu is used here only for its value, 26, the re-examination row
                ' count.
                If ReCheck = True Then
                    If sHeight < .RowTemplate.Height * rNum_KeiriJimu + 60 Then
                        .Width = .Width + 20
                    Else
                        .Width = .Width + 3
                    End If
                Else
                    ' At 96 DPI the normal threshold is 38×30+200 = 1340. With every row fitting,
                    ' sHeight is 153 + 960 + 230 = 1343, which is not below it, so only 3 pixels
                    ' are added; a 643-pixel grid gets 20.
                    If sHeight < .RowTemplate.Height * 38 + 200 Then
                        .Width = .Width + 20
                    Else
                        .Width = .Width + 3
                    End If
                End If

                ' The grid is centred in the sheet; the sheet's width is not changed here.
                .Left = (pnlSheet.Width - .Width) \ 2

                lblBiko.Left = .Left
                ' The remarks label lines up with the grid's left edge, and the text box starts 6
                ' pixels to the right of the label.
                txtBiko.Left = lblBiko.Right + 6

            End With

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub

    ''' <summary>
    ''' Draws the visible text of the sheet. Header rows become grey bands with captions. In content
    ''' rows, the text cells are filled and labelled by row index, and some labels are drawn as one
    ''' rectangle spanning several cells or rows. Because each cell of a group paints the same
    ''' rectangle, the group looks like a single merged cell.
    ''' </summary>
    Private Sub dgvKeishinChoshoData_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvKeishinChoshoData.CellPainting

        Dim sHeight As Integer
        Dim ypos1 As Integer
        Dim tFlags As TextFormatFlags
        Dim dDpiScale As Double
        Dim gg As System.Drawing.Graphics
        ' dDpiScale is the ratio of the screen DPI to 96 and scales the fixed pixel offsets below. At 144
        ' DPI it is 1.5.
        gg = Me.CreateGraphics()
        Dim sWidth As Integer
        ' At 96 DPI the ratio is 1. It only scales the hard-coded extra-pixel offsets below, since
        ' RowTemplate.Height is already scaled.
        dDpiScale = gg.DpiY / 96
        gg.Dispose()

        Try

            ' bGotFocus is False after the grid lost focus and cleared CurrentCell. On the next
            ' paint the current cell moves to the check column of the same row. If that row is a
            ' header, it moves to the next row instead, so typing always lands on an editable
            ' combo.
            If bGotFocus = False Then

                With dgvKeishinChoshoData

                    ' With no current cell, nothing moves and bGotFocus stays False.
                    If .CurrentCell Is Nothing Then

                    ' bGotFocus returns to True only when a cell outside the check column is
                    ' moved. While the restored cell is already in the check column it stays
                    ' False, so a later move to another column is also redirected.
                    ElseIf .Columns(.CurrentCell.ColumnIndex).Name <> sColCheckName Then

                        Select Case .CurrentCell.RowIndex

                            Case 0, 5
                                ' Rows 0 and 5 are headers in both layouts, so the cell goes to
                                ' the check column of the next row.
                                .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex + 1)
                            ' Row 23 is a header only in the re-examination layout. There the cell
                            ' moves to the following row; in the normal layout it stays on row 23.
                            Case rNum_SaiseiKigyo
                                If ReCheck = True Then
                                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex + 1)
                                Else
                                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex)
                                End If
                            ' Row 32 is the opposite case: it is a header only in the normal
                            ' layout.
                            Case 32
                                If ReCheck = True Then
                                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex)
                                Else
                                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex + 1)
                                End If

                            Case Else
                                ' Any other row keeps its row and only moves to the check column.
                                .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex)
                        End Select

                        ' Set after the move, so the repaint that the move causes does not move
                        ' the cell again.
                        bGotFocus = True

                    End If

                End With
            End If

        Catch ex As Exception

        End Try

        ' Header rows are 0 and 5 in both layouts, plus 23 in the re-examination layout and 32 in
        ' the normal layout. Here 23 is supplied by the value of rNum_SaiseiKigyo. Header rows are
        ' drawn as a grey band and their check cells are read-only.
        If e.RowIndex = 0 Or e.RowIndex = 5 Or (ReCheck = True And e.RowIndex = rNum_SaiseiKigyo) Or (ReCheck = False And e.RowIndex = 32) Then

            Dim tRect As New Rectangle
            ' The band fill uses the AppWorkspace system colour; the brush is disposed in Finally.
            Dim tBrush As New SolidBrush(Color.FromKnownColor(KnownColor.AppWorkspace))

            Try
                ' The grid paints the cell first, without the focus rectangle, and the band is
                ' drawn over it.
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.Focus)

                Dim sMySTR As String

                With e.CellBounds
                    ' Each of the first three cells paints the same rectangle covering all three
                    ' columns, starting at x=2. The band therefore reads as a single merged cell.
                    If e.ColumnIndex >= 0 AndAlso e.ColumnIndex <= 2 Then

                        ' The band width is the sum of the first three columns' widths. In the
                        ' normal layout at 96 DPI this is 140 + 400 + 90 = 630, drawn from x=2
                        ' with a width of 628.
                        sWidth = dgvKeishinChoshoData.Columns(sColTypeName).Width
                        sWidth = sWidth + dgvKeishinChoshoData.Columns(sColFormatName).Width
                        sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width

                        If e.RowIndex = 0 Then
                            ' Row 0 is inset 1 pixel at the top so the grid's outer top border
                            ' stays visible.
                            tRect = New Rectangle(2, .Y + 1, sWidth - 2, .Height - 2)
                        Else
                            tRect = New Rectangle(2, .Y, sWidth - 2, .Height - 1)
                        End If

                        If e.RowIndex = 0 Then
                            sMySTR = "申　請　書　類　等"
                        ElseIf e.RowIndex = 5 Then
                            sMySTR = "添　付　書　類　等"
                        ElseIf e.RowIndex = rNum_SaiseiKigyo Then
                            sMySTR = "返　信　用　書　類　等"
                        ElseIf e.RowIndex = 32 Then
                            sMySTR = "提　示　書　類　等"
                        Else
                            sMySTR = ""
                        End If

                    ElseIf dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColCheckName Then

                        If e.RowIndex = 0 Then
                            ' The check cell of a header row gets its own band with the caption
                            ' for the check column.
                            tRect = New Rectangle(.X, .Y + 1, .Width - 2, .Height - 2)
                        Else
                            tRect = New Rectangle(.X, .Y, .Width - 2, .Height - 1)
                        End If

                        sMySTR = "確認"
                    Else
                        sMySTR = ""
                    End If
                End With

                ' The caption is drawn centred in the band in the active-caption text colour; an
                ' empty caption leaves just the fill.
                e.Graphics.FillRectangle(tBrush, tRect)
                If Len(sMySTR) > 0 Then
                    TextRenderer.DrawText(e.Graphics, sMySTR, e.CellStyle.Font, tRect, _
                                          SystemColors.ActiveCaptionText, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
                End If

                ' Handled stops the grid from painting the cell again over the band.
                e.Handled = True
            Catch ex As Exception
            Finally
                tBrush.Dispose()
            End Try

            ' Header rows end here, so none of the content-row drawing below applies to them.
            Exit Sub

        End If

        ' Check-column cells outside header rows fall through to the grid's default painting,
        ' including the combo box.
        If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name <> sColCheckName Then

            Dim tRect As New Rectangle
            ' The fill uses the cell's own back colour, so the rectangle painted below covers what
            ' the grid drew in that area.
            Dim tBrush As New SolidBrush(e.CellStyle.BackColor)

            Try
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.Focus)

                Dim sMySTR As String
                sMySTR = ""

                ' Content rows take one of three shapes: a label spanning the type, format and
                ' supplement columns; a type band merged over a group of rows, with per-row text
                ' in the next two columns; or a one-row type label with its own text beside it.
                If ReCheck = True Then
                    Select Case e.RowIndex
                        ' These re-examination rows have no type group or supplement text, so all
                        ' three of their text cells draw the same rectangle and label.
                        Case rNum_Re_KeishinShinseisho, rNum_Re_Kankodaka, rNum_Re_Sonota, rNum_Re_GijutsuShokuin _
                            , rNum_Re_OldKeishinShinseisho, rNum_Re_BunsekiKekka _
                            , rNum_Re_ShinseiShoruiFukuhon, rNum_Re_HenshinFuto

                            sWidth = dgvKeishinChoshoData.Columns(sColTypeName).Width
                            sWidth = sWidth + dgvKeishinChoshoData.Columns(sColFormatName).Width
                            sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width

                            ' The rectangle runs from x=6 to sWidth - 4, which stops 4 pixels
                            ' short of the check column, and it takes the cell's top and height.
                            tRect = New Rectangle(6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                            If e.RowIndex = rNum_Re_KeishinShinseisho Then
                                sMySTR = "経営規模等評価申請書/経営規模等評価再審査申立書/総合評定値通知請求書"
                            ElseIf e.RowIndex = rNum_Re_Kankodaka Then
                                sMySTR = "工事種類別完成工事高/工事種類別元請完成工事高"
                            ElseIf e.RowIndex = rNum_Re_Sonota Then
                                sMySTR = "その他の審査項目・社会性等【新様式】"
                            ElseIf e.RowIndex = rNum_Re_GijutsuShokuin Then
                                sMySTR = "技術職員名簿"
                            ElseIf e.RowIndex = rNum_Re_OldKeishinShinseisho Then
                                sMySTR = "前回の経営事項審査申請書（写）（建設業指導室の受付印があるもの）"
                            ElseIf e.RowIndex = rNum_Re_BunsekiKekka Then
                                sMySTR = "経営状況分析結果通知書（写）"
                            ElseIf e.RowIndex = rNum_Re_ShinseiShoruiFukuhon Then
                                sMySTR = "申請書類等の副本"
                            ElseIf e.RowIndex = rNum_Re_HenshinFuto Then
                                sMySTR = "返信用封筒（返信用切手貼附）"
                            Else
                                sMySTR = ""
                            End If
                            tFlags = TextFormatFlags.VerticalCenter

                        Case rNum_Re_KinmuJittaiShomei, _
                             rNum_Re_Shaho_Koho_HokenKettei, rNum_Re_Shaho_Koho_HiHokenDaicho, rNum_Re_Shaho_HokenKettei, rNum_Re_Shaho_Hokensho, _
                             rNum_Re_Shaho_HiHokenDaicho, rNum_Re_Koho_Hokensho, rNum_Re_Koho_HiHokenDaicho, rNum_Re_Other_Hokensho, rNum_Re_Other_KinmuKakunin, _
                             rNum_Re_KeizokuKoyo

                            ' Only the type column draws the group band; the format and supplement
                            ' columns use the branches below.
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' No row above row 8 in the re-examination layout carries extra
                                ' height, so the band top is exactly 8 template rows down.
                                ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_Re_KinmuJittaiShomei - dgvKeishinChoshoData.VerticalScrollingOffset
                                ' The band height is rows 8 to 18 together. At 96 DPI that is ten
                                ' 30-pixel rows plus the 50-pixel row 18, 350 pixels in all, with
                                ' the band's top at 8×30 = 240.
                                sHeight = dgvKeishinChoshoData.Rows(rNum_Re_KinmuJittaiShomei).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_Koho_HokenKettei).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_Koho_HiHokenDaicho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_HokenKettei).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_Hokensho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_HiHokenDaicho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Koho_Hokensho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Koho_HiHokenDaicho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Other_Hokensho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Other_KinmuKakunin).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_KeizokuKoyo).Height

                                ' The same band rectangle is drawn whenever the type cell of any
                                ' of these rows is painted, so the label reads as one merged cell.
                                ' Subtracting VerticalScrollingOffset keeps it aligned while the
                                ' grid scrolls.
                                tRect = New Rectangle(e.CellBounds.X + 1, ypos1 + 2, e.CellBounds.Width - 2, sHeight - 3)
                                sMySTR = "（技術者）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter

                            ElseIf e.RowIndex = rNum_Re_KinmuJittaiShomei Or e.RowIndex = rNum_Re_KeizokuKoyo Then

                                ' Rows 8 and 18 have no supplement text, so their label spans both
                                ' the format and supplement columns, starting 6 pixels past the
                                ' type column.
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_Re_KinmuJittaiShomei Then
                                    sMySTR = "技術職員勤務実態証明書"
                                ElseIf e.RowIndex = rNum_Re_KeizokuKoyo Then
                                    sMySTR = "継続雇用制度の適用を受けている技術職員名簿" & ControlChars.CrLf & _
                                            "（10人以上雇用の場合：就業規則）"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter

                            ElseIf dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColHosokuName Then
                                ' The supplement cells of rows 9 to 17 form four bands of two,
                                ' three, two and two rows, each captioned with the insured group
                                ' it covers.
                                If e.RowIndex = rNum_Re_Shaho_Koho_HokenKettei Or _
                                    e.RowIndex = rNum_Re_Shaho_Koho_HiHokenDaicho Then
                                    ' The scroll offset is left out here and subtracted once,
                                    ' after all branches.
                                    ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_Re_Shaho_Koho_HokenKettei
                                    ' At 96 DPI the band for rows 9 and 10 starts at 9×30 = 270
                                    ' before the scroll offset; no row above it is taller.
                                    sHeight = dgvKeishinChoshoData.Rows(rNum_Re_Shaho_Koho_HokenKettei).Height
                                    sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_Koho_HiHokenDaicho).Height
                                    sMySTR = "社会・雇保" & ControlChars.CrLf & "加入者"
                                ElseIf e.RowIndex = rNum_Re_Shaho_HokenKettei Or e.RowIndex = rNum_Re_Shaho_Hokensho Or _
                                    e.RowIndex = rNum_Re_Shaho_HiHokenDaicho Then
                                    ' At 96 DPI rows 11 to 13 start at 11×30 = 330 and are 90
                                    ' pixels high together.
                                    ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_Re_Shaho_HokenKettei
                                    sHeight = dgvKeishinChoshoData.Rows(rNum_Re_Shaho_HokenKettei).Height
                                    sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_Hokensho).Height
                                    sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Shaho_HiHokenDaicho).Height
                                    sMySTR = "社保のみ" & ControlChars.CrLf & "加入者"
                                ElseIf e.RowIndex = rNum_Re_Koho_Hokensho Or _
                                    e.RowIndex = rNum_Re_Koho_HiHokenDaicho Then
                                    ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_Re_Koho_Hokensho
                                    sHeight = dgvKeishinChoshoData.Rows(rNum_Re_Koho_Hokensho).Height
                                    sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Koho_HiHokenDaicho).Height
                                    sMySTR = "雇保のみ" & ControlChars.CrLf & "加入者"
                                ElseIf e.RowIndex = rNum_Re_Other_Hokensho Or _
                                    e.RowIndex = rNum_Re_Other_KinmuKakunin Then
                                    ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_Re_Other_Hokensho
                                    sHeight = dgvKeishinChoshoData.Rows(rNum_Re_Other_Hokensho).Height
                                    sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_Other_KinmuKakunin).Height
                                    sMySTR = "上記以外" & ControlChars.CrLf & "の者"
                                End If

                                ypos1 = ypos1 - dgvKeishinChoshoData.VerticalScrollingOffset
                                ' Width minus 1, and a 2-pixel top inset with height minus 3, keep
                                ' the grid lines at the band's edges visible.
                                tRect = New Rectangle(e.CellBounds.X, ypos1 + 2, e.CellBounds.Width - 1, sHeight - 3)
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter

                            Else
                                ' Rows 9 to 17 keep their document text inside the format cell, 6
                                ' pixels in, because the supplement cell carries the group band.
                                tRect = New Rectangle(e.CellBounds.X + 6, e.CellBounds.Y, e.CellBounds.Width - 7, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_Re_Shaho_Koho_HokenKettei Then
                                    sMySTR = "健康保険・厚生年金保険被保険者標準報酬決定通知書（写）"
                                ElseIf e.RowIndex = rNum_Re_Shaho_Koho_HiHokenDaicho Then
                                    sMySTR = "事業所別被保険者台帳照会（写）"
                                ElseIf e.RowIndex = rNum_Re_Shaho_HokenKettei Then
                                    sMySTR = "健康保険・厚生年金被保険者標準報酬決定通知書（写）"
                                ElseIf e.RowIndex = rNum_Re_Shaho_Hokensho Then
                                    sMySTR = "健康保険被保険者証（写）"
                                ElseIf e.RowIndex = rNum_Re_Shaho_HiHokenDaicho Then
                                    sMySTR = "事業所別被保険者台帳照会（写）"
                                ElseIf e.RowIndex = rNum_Re_Koho_Hokensho Then
                                    sMySTR = "国民健康保険証（写）"
                                ElseIf e.RowIndex = rNum_Re_Koho_HiHokenDaicho Then
                                    sMySTR = "事業所別被保険者台帳照会（写）"
                                ElseIf e.RowIndex = rNum_Re_Other_Hokensho Then
                                    sMySTR = "国民健康保険証（写）又は後期高齢者医療被保険者証（写）"
                                ElseIf e.RowIndex = rNum_Re_Other_KinmuKakunin Then
                                    sMySTR = "勤務状況確認書類（審査基準日以前6ヶ月間のもの）"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_Re_KikaiIchiran, rNum_Re_ShoyuLeaseKeiyaku, rNum_Re_JishukensaKiroku
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' In the re-examination layout only row 18 above row 19 is taller,
                                ' by 20 pixels. At 96 DPI the band top is 19×30+20 = 590.
                                ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_Re_KikaiIchiran + CInt(20 * dDpiScale) - dgvKeishinChoshoData.VerticalScrollingOffset
                                sHeight = dgvKeishinChoshoData.Rows(rNum_Re_KikaiIchiran).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_ShoyuLeaseKeiyaku).Height
                                ' At 96 DPI rows 19 to 21 are 90 pixels together, so the band is
                                ' drawn 87 pixels high.
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Re_JishukensaKiroku).Height

                                tRect = New Rectangle(e.CellBounds.X + 1, ypos1 + 2, e.CellBounds.Width - 2, sHeight - 3)
                                sMySTR = "（建設機械）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_Re_KikaiIchiran Then
                                    sMySTR = "建設機械の保有状況一覧表"
                                ElseIf e.RowIndex = rNum_Re_ShoyuLeaseKeiyaku Then
                                    sMySTR = "所有確認書類又はリース（レンタル）契約書（写）"
                                ElseIf e.RowIndex = rNum_Re_JishukensaKiroku Then
                                    sMySTR = "特定自主検査記録表（写）"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_Re_ISO_Shomei
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' The ISO row is a single-row group, drawn in its own type cell.
                                tRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 2, e.CellBounds.Height - 1)
                                sMySTR = "（ISO）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                sMySTR = "認証証明書（写）"
                                tFlags = TextFormatFlags.VerticalCenter
                            End If
                    End Select

                Else
                    Select Case e.RowIndex
                        ' These normal-layout rows have no type label or supplement, so they use
                        ' the same three-column rectangle as the matching re-examination case.
                        Case rNum_KeishinShinseisho, rNum_Kankodaka, rNum_Sonota, rNum_GijutsuShokuin _
                            , rNum_BunsekiKekka, rNum_OldKeishinKekka _
                            , rNum_Shoshi, rNum_OldKeishinHikae, rNum_UkeoiDaikinNyukin

                            sWidth = dgvKeishinChoshoData.Columns(sColTypeName).Width
                            sWidth = sWidth + dgvKeishinChoshoData.Columns(sColFormatName).Width
                            sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width

                            tRect = New Rectangle(6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                            If e.RowIndex = rNum_KeishinShinseisho Then
                                sMySTR = "経営規模等評価申請書/経営規模等評価再審査申立書/総合評定値通知請求書"
                            ElseIf e.RowIndex = rNum_Kankodaka Then
                                sMySTR = "工事種類別完成工事高/工事種類別元請完成工事高"
                            ElseIf e.RowIndex = rNum_Sonota Then
                                sMySTR = "その他の審査項目・社会性等"
                            ElseIf e.RowIndex = rNum_GijutsuShokuin Then
                                sMySTR = "技術職員名簿"
                            ElseIf e.RowIndex = rNum_BunsekiKekka Then
                                sMySTR = "経営状況分析結果通知書（原本）"
                            ElseIf e.RowIndex = rNum_OldKeishinKekka Then
                                sMySTR = "前回の経営事項審査結果通知書（写）"
                            ElseIf e.RowIndex = rNum_Shoshi Then
                                sMySTR = "手数料（奈良県証紙）"
                            ElseIf e.RowIndex = rNum_OldKeishinHikae Then
                                sMySTR = "前回の経営事項審査申請書の控え一式"
                            ElseIf e.RowIndex = rNum_UkeoiDaikinNyukin Then
                                sMySTR = "（工事の契約書がない場合）請負代金の入金状況が確認できる書類" & ControlChars.CrLf & _
                                         "*契約確認書類（添付）とセット  *提示書類を備考に記載"
                            Else
                                sMySTR = ""
                            End If
                            tFlags = TextFormatFlags.VerticalCenter

                        ' These ten normal-layout rows each carry a one-row type label in
                        ' parentheses, with the document text across the format and supplement
                        ' columns.
                        Case rNum_ShakaiHokenKanyu, rNum_KentaikyoKanyu, rNum_TaishokuIchijikin, rNum_KigyoNenkin, _
                            rNum_HoteigaiRosai, rNum_SaiseiKigyo, rNum_BosaiKyotei, rNum_KansaJushin, _
                            rNum_KeiriJimu, rNum_ISO_Shomei

                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                tRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 2, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_ShakaiHokenKanyu Then
                                    sMySTR = "（社会保険等加入）"
                                ElseIf e.RowIndex = rNum_KentaikyoKanyu Then
                                    sMySTR = "（建退共加入）"
                                ElseIf e.RowIndex = rNum_TaishokuIchijikin Then
                                    sMySTR = "（退職一時金）"
                                ElseIf e.RowIndex = rNum_KigyoNenkin Then
                                    sMySTR = "（企業年金）"
                                ElseIf e.RowIndex = rNum_HoteigaiRosai Then
                                    sMySTR = "（法定外労災）"
                                ElseIf e.RowIndex = rNum_SaiseiKigyo Then
                                    sMySTR = "（再生企業）"
                                ElseIf e.RowIndex = rNum_BosaiKyotei Then
                                    sMySTR = "（防災協定）"
                                ElseIf e.RowIndex = rNum_KansaJushin Then
                                    sMySTR = "（監査の受審状況）"
                                ElseIf e.RowIndex = rNum_KeiriJimu Then
                                    sMySTR = "（経理事務士等）"
                                ElseIf e.RowIndex = rNum_ISO_Shomei Then
                                    sMySTR = "（ISO）"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_ShakaiHokenKanyu Then
                                    sMySTR = "健康保険・厚生年金保険被保険者標準報酬決定通知書（写）" & ControlChars.CrLf & _
                                                "健康保険被保険者証（写）、国民健康保険被保険者証（写）" & ControlChars.CrLf & _
                                                "後期高齢者医療被保険者証（写）"
                                ElseIf e.RowIndex = rNum_KentaikyoKanyu Then
                                    sMySTR = "建設業退職金共済履行加入証明書"
                                ElseIf e.RowIndex = rNum_TaishokuIchijikin Then
                                    sMySTR = "就業規則（写）・中小企業退職金共済事業団の退職一時金加入" & ControlChars.CrLf & _
                                                "証明書・特定退職金共済団体の退職一時金加入証明書"
                                ElseIf e.RowIndex = rNum_KigyoNenkin Then
                                    sMySTR = "厚生年金基金加入証明書（写）"
                                ElseIf e.RowIndex = rNum_HoteigaiRosai Then
                                    sMySTR = "建設業福祉共済団（加入証明書（写）＋原本提示）" & ControlChars.CrLf & _
                                                "建設業労災互助会の加入証明書" & ControlChars.CrLf & _
                                                "民間保険（加入証明書・保険証券（写）＋政府労災保険料の納付済証明" & ControlChars.CrLf & "書）"
                                ElseIf e.RowIndex = rNum_SaiseiKigyo Then
                                    sMySTR = "手続終結決定を受けたことを証する書面"
                                ElseIf e.RowIndex = rNum_BosaiKyotei Then
                                    sMySTR = "防災協定書及び証明書"
                                ElseIf e.RowIndex = rNum_KansaJushin Then
                                    sMySTR = "監査証明書・会計参与報告書・経理処理の適正を確認した書類等"
                                ElseIf e.RowIndex = rNum_KeiriJimu Then
                                    sMySTR = "資格者証（写）"
                                ElseIf e.RowIndex = rNum_ISO_Shomei Then
                                    sMySTR = "認証証明書（写）"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_KojiKeireki, rNum_Keiyakusho, rNum_KeiyakuKakunin

                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' No row above row 8 in the normal layout is taller either, so no
                                ' extra offset is added.
                                ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_KojiKeireki - dgvKeishinChoshoData.VerticalScrollingOffset
                                ' At 96 DPI rows 8 to 10 are 30 + 50 + 50 = 130 pixels tall
                                ' together, starting at 240.
                                sHeight = dgvKeishinChoshoData.Rows(rNum_KojiKeireki).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_Keiyakusho).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_KeiyakuKakunin).Height

                                tRect = New Rectangle(e.CellBounds.X + 1, ypos1 + 2, e.CellBounds.Width - 2, sHeight - 3)
                                sMySTR = "（完成工事高）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_KojiKeireki Then
                                    sMySTR = "工事経歴書"
                                ElseIf e.RowIndex = rNum_Keiyakusho Then
                                    sMySTR = "契約書（注文書＋請書）の写し（業種ごとに上位5件および2,500万円" & ControlChars.CrLf & _
                                                "以上（建築一式工事は5,000万円以上の工事すべて））"
                                ElseIf e.RowIndex = rNum_KeiyakuKakunin Then
                                    sMySTR = "（契約書が無い場合）契約関係が確認できる書類" & ControlChars.CrLf & _
                                                "*入金確認書類（提示）とセット"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_ShikakuKakunin, rNum_KanriGijutsusha, rNum_KinmuJittaiShomei, _
                            rNum_ShukkinKyuyo, rNum_KeizokuKoyo

                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' The label spans rows 11–15 and starts at the top of row 11. Rows
                                ' 9 and 10 each carry 20 extra pixels, so 40 pixels are added to
                                ' 11 template rows, scaled by dDpiScale. At 96 DPI this is 11×30+40 =
                                ' 370, less the scroll offset.
                                ypos1 = dgvKeishinChoshoData.RowTemplate.Height * rNum_ShikakuKakunin + CInt(40 * dDpiScale) - dgvKeishinChoshoData.VerticalScrollingOffset
                                ' At 96 DPI rows 11 to 15 add up to 4×30 + 50 = 170 pixels.
                                sHeight = dgvKeishinChoshoData.Rows(rNum_ShikakuKakunin).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_KanriGijutsusha).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_KinmuJittaiShomei).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_ShukkinKyuyo).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_KeizokuKoyo).Height

                                tRect = New Rectangle(e.CellBounds.X + 1, ypos1 + 2, e.CellBounds.Width - 2, sHeight - 3)
                                sMySTR = "（技術者）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_ShikakuKakunin Then
                                    sMySTR = "資格等確認書類（前回と異なる者、大臣認定者、基幹技能者のみ）"
                                ElseIf e.RowIndex = rNum_KanriGijutsusha Then
                                    sMySTR = "監理技術者資格者証（写）・監理技術者講習修了証（写）"
                                ElseIf e.RowIndex = rNum_KinmuJittaiShomei Then
                                    sMySTR = "技術職員勤務実態証明書"
                                ElseIf e.RowIndex = rNum_ShukkinKyuyo Then
                                    sMySTR = "出勤簿、給与台帳等"
                                ElseIf e.RowIndex = rNum_KeizokuKoyo Then
                                    sMySTR = "継続雇用制度の適用を受けている技術職員名簿" & ControlChars.CrLf & _
                                                "（10人以上雇用の場合：就業規則（写））"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_HiHokenDaicho, rNum_HokenNofuShomei
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' Rows 9, 10 and 15 above row 16 each carry 20 extra pixels, hence
                                ' 60. At 96 DPI the band top is 16×30+60 = 540.
                                ypos1 = (dgvKeishinChoshoData.RowTemplate.Height * rNum_HiHokenDaicho) + CInt(60 * dDpiScale) - dgvKeishinChoshoData.VerticalScrollingOffset
                                sHeight = dgvKeishinChoshoData.Rows(rNum_HiHokenDaicho).Height
                                ' At 96 DPI rows 16 and 17 total 60 pixels, and the band is drawn
                                ' 55 high.
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_HokenNofuShomei).Height

                                tRect = New Rectangle(e.CellBounds.X + 1, ypos1 + 2, e.CellBounds.Width - 2, sHeight - 5)
                                sMySTR = "（雇用保険加入）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_HiHokenDaicho Then
                                    sMySTR = "事業所別被保険者台帳照会（職業安定所長の証明があるもの）"
                                ElseIf e.RowIndex = rNum_HokenNofuShomei Then
                                    sMySTR = "雇用保険納付済証明書"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_KikaiIchiran, rNum_ShoyuLeaseKeiyaku, rNum_JishukensaKiroku
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColTypeName Then
                                ' Rows above row 27 carry 160 extra pixels: 20 on each of rows 9,
                                ' 10 and 15, 40 on row 18, 20 on row 20 and 40 on row 22. At 96
                                ' DPI the band top is 27×30+160 = 970, less the scroll offset.
                                ypos1 = (dgvKeishinChoshoData.RowTemplate.Height * rNum_KikaiIchiran) + CInt(160 * dDpiScale) - dgvKeishinChoshoData.VerticalScrollingOffset
                                sHeight = dgvKeishinChoshoData.Rows(rNum_KikaiIchiran).Height
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_ShoyuLeaseKeiyaku).Height
                                ' At 96 DPI rows 27 to 29 total 30 + 30 + 60 = 120 pixels.
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_JishukensaKiroku).Height

                                tRect = New Rectangle(e.CellBounds.X + 1, ypos1 + 2, e.CellBounds.Width - 2, sHeight - 5)
                                sMySTR = "（建設機械）"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColFormatName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColHosokuName).Width
                                tRect = New Rectangle(dgvKeishinChoshoData.Columns(sColTypeName).Width + 6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)

                                If e.RowIndex = rNum_KikaiIchiran Then
                                    sMySTR = "建設機械の保有状況一覧表"
                                ElseIf e.RowIndex = rNum_ShoyuLeaseKeiyaku Then
                                    sMySTR = "所有確認書類又はリース（レンタル）契約書（写）"
                                ElseIf e.RowIndex = rNum_JishukensaKiroku Then
                                    sMySTR = "特定自主検査記録表（写）・移動式クレーン検査証（写）・" & ControlChars.CrLf & "自動車検査証（写）"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.VerticalCenter
                            End If

                        Case rNum_KakuteiShinkoku_ShotokuZei, rNum_KakuteiShinkoku_ShohiZei
                            ' The supplement column names the tax for each row, while the type and
                            ' format columns of both rows share one label band.
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColHosokuName Then
                                tRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 2, e.CellBounds.Height - 1)
                                If e.RowIndex = rNum_KakuteiShinkoku_ShotokuZei Then
                                    sMySTR = "所得税・" & ControlChars.CrLf & "法人税"
                                ElseIf e.RowIndex = rNum_KakuteiShinkoku_ShohiZei Then
                                    sMySTR = "消費税"
                                Else
                                    sMySTR = ""
                                End If
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter

                            Else
                                ' The tax-return band starts at the top of row 34, the first of
                                ' the two tax rows. With a 30-pixel template at 96 DPI, 35×30+160
                                ' = 1210, which equals 34×30 plus the 190 extra pixels carried by
                                ' rows above 34. Changing the template height or any extra row
                                ' height means revising this constant.
                                ypos1 = (dgvKeishinChoshoData.RowTemplate.Height * rNum_KakuteiShinkoku_ShohiZei) + CInt(160 * dDpiScale) - dgvKeishinChoshoData.VerticalScrollingOffset
                                sHeight = dgvKeishinChoshoData.Rows(rNum_KakuteiShinkoku_ShotokuZei).Height
                                ' At 96 DPI rows 34 and 35 total 50 + 30 = 80 pixels.
                                sHeight = sHeight + dgvKeishinChoshoData.Rows(rNum_KakuteiShinkoku_ShohiZei).Height

                                sWidth = dgvKeishinChoshoData.Columns(sColTypeName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColFormatName).Width
                                ' Above 96 DPI the rectangle starts 2 pixels above ypos1 instead
                                ' of 2 below, and it is 3 pixels narrower.
                                If (dDpiScale > 1) Then
                                    tRect = New Rectangle(1, ypos1 - 2, sWidth - 4, sHeight - 1)
                                Else
                                    tRect = New Rectangle(1, ypos1 + 2, sWidth - 1, sHeight - 1)
                                End If
                                sMySTR = " 確定申告書（税務署等の受付印のあるもの）"
                                tFlags = TextFormatFlags.VerticalCenter
                            End If


                        Case rNum_KessanHenko
                            ' The supplement cell carries its own caption, while the type and
                            ' format cells share one label rectangle starting at x=6.
                            If dgvKeishinChoshoData.Columns(e.ColumnIndex).Name = sColHosokuName Then
                                tRect = New Rectangle(e.CellBounds.X + 1, e.CellBounds.Y, e.CellBounds.Width - 2, e.CellBounds.Height - 1)

                                sMySTR = "直近分"
                                tFlags = TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter
                            Else
                                sWidth = dgvKeishinChoshoData.Columns(sColTypeName).Width
                                sWidth = sWidth + dgvKeishinChoshoData.Columns(sColFormatName).Width
                                tRect = New Rectangle(6, e.CellBounds.Y, sWidth - 10, e.CellBounds.Height - 1)
                                sMySTR = "決算変更届出書（土木事務所受付印のあるもの）"
                                tFlags = TextFormatFlags.VerticalCenter
                            End If
                    End Select
                End If

                ' Every cell of a merged group fills and labels the same rectangle, so the result
                ' does not depend on which of those cells paints last.
                e.Graphics.FillRectangle(tBrush, tRect)
                TextRenderer.DrawText(e.Graphics, sMySTR, e.CellStyle.Font, tRect, _
                                      e.CellStyle.ForeColor, tFlags)

                e.Handled = True

            Catch ex As Exception
            Finally
                tBrush.Dispose()
            End Try

            Exit Sub

        End If

    End Sub


    Private Sub dgvKeishinChoshoData_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKeishinChoshoData.CellEnter

        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' The input method is turned off on each cell entry, because the grid's editable cells
            ' only take a choice from the combo list.
            dgv.ImeMode = ImeMode.Disable

            ' Entering a cell can scroll the base panel to bring the grid into view. Restoring the
            ' recorded position keeps the sheet where the user left it.
            pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

        Catch ex As Exception
        End Try

    End Sub


    Private Sub dgvKeishinChoshoData_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgvKeishinChoshoData.EditingControlShowing
        Try

            ' Only combo editors get the handler; the three text columns are read-only and do not
            ' open an editor.
            If TypeOf e.Control Is DataGridViewComboBoxEditingControl Then
                Dim cmb As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
                ' The grid reuses its editing control, so the handler is removed before it is
                ' added. This keeps it attached only once.
                RemoveHandler cmb.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
                AddHandler cmb.PreviewKeyDown, AddressOf dgvComboBoxEditingControl_PreviewKeyDown
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles keys while a check combo is being edited. Rows 4, 22 (re-examination) and 31
    ''' (normal) are the last rows before a header; rows 6, 24 and 33 are the first rows after one.
    ''' Moves across these rows skip the header.
    ''' </summary>
    Private Sub dgvComboBoxEditingControl_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs)

        ' For Enter without Shift, one extra Down is queued to get past the header below when the
        ' cell is on row 4, on row 22 in the re-examination layout or on row 31 in the normal
        ' layout. Other rows send nothing extra.
        If e.KeyCode = Keys.Enter And e.Shift = False Then
            With dgvKeishinChoshoData
                If .CurrentCell.RowIndex = 4 Then
                    SendKeys.Send("{Down}")
                ElseIf ReCheck = True And .CurrentCell.RowIndex = 22 Then
                    SendKeys.Send("{Down}")
                ElseIf ReCheck = False And .CurrentCell.RowIndex = rNum_Shoshi Then
                    SendKeys.Send("{Down}")
                End If
            End With
            ' bPressTab is cleared, so the SelectionChanged caused by the move scrolls the base
            ' panel for the new cell.
            bPressTab = False
            Exit Sub
        ElseIf e.Shift = False And e.KeyCode = Keys.Right Then
            ' For Right without Shift, the current cell on the last row before a header is first
            ' set to that header, and the queued Enter then moves on from there.
            With dgvKeishinChoshoData
                If .CurrentCell.RowIndex = 4 Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex + 1)
                ElseIf ReCheck = True And .CurrentCell.RowIndex = 22 Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex + 1)
                ElseIf ReCheck = False And .CurrentCell.RowIndex = rNum_Shoshi Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex + 1)
                End If
            End With
            SendKeys.Send("{Enter}")
            bPressTab = False
            Exit Sub
        ElseIf e.Shift = False And e.KeyCode = Keys.Left Then
            ' Left without Shift mirrors Right: on the first row after a header the cell is set to
            ' the header, and the queued Up moves above it.
            With dgvKeishinChoshoData
                If .CurrentCell.RowIndex = 6 Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex - 1)
                ElseIf ReCheck = True And .CurrentCell.RowIndex = 24 Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex - 1)
                ElseIf ReCheck = False And .CurrentCell.RowIndex = rNum_OldKeishinHikae Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex - 1)
                End If
            End With
            SendKeys.Send("{Up}")
            bPressTab = False
            Exit Sub
        ElseIf e.Shift = False And e.KeyCode = Keys.Tab Then
            With dgvKeishinChoshoData
                ' On the last row, Tab moves to the last column.
                If .CurrentCell.RowIndex = .Rows.Count - 1 Then
                    .CurrentCell = dgvKeishinChoshoData(.Columns.Count - 1, .CurrentCell.RowIndex)
                    Exit Sub
                ElseIf ReCheck = True Then
                    ' For other rows an Up is queued ahead of the Enter; from rows 4 and 22 only
                    ' the Enter is sent.
                    If .CurrentCell.RowIndex <> 4 And .CurrentCell.RowIndex <> 22 Then
                        SendKeys.Send("{Up}")
                    End If
                ElseIf ReCheck = False Then
                    ' The same rule applies in the normal layout, with rows 4 and 31.
                    If .CurrentCell.RowIndex <> 4 And .CurrentCell.RowIndex <> rNum_Shoshi Then
                        SendKeys.Send("{Up}")
                    End If
                End If
            End With
            SendKeys.Send("{Enter}")
            Exit Sub

        ElseIf e.Shift = True And e.KeyCode = Keys.Tab Then
            If e.KeyCode = Keys.Tab Then
                With dgvKeishinChoshoData
                    ' From row 1, Shift+Tab leaves the grid backwards by way of cell 0,0.
                    If .CurrentCell.RowIndex = 1 Then
                        .CurrentCell = dgvKeishinChoshoData(0, 0)
                        SendKeys.Send("+{Tab}")
                        Exit Sub
                    End If
                End With
            End If
            With dgvKeishinChoshoData
                ' From other rows, Shift+Tab behaves like Left and steps back over a header from
                ' rows 6, 24 or 33.
                If .CurrentCell.RowIndex = 6 Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex - 1)
                ElseIf ReCheck = True And .CurrentCell.RowIndex = 24 Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex - 1)
                ElseIf ReCheck = False And .CurrentCell.RowIndex = rNum_OldKeishinHikae Then
                    .CurrentCell = dgvKeishinChoshoData(sColCheckName, .CurrentCell.RowIndex - 1)
                End If
            End With
            SendKeys.Send("{Up}")
            bPressTab = False
            Exit Sub
        End If

    End Sub

    Private Sub dgvKeishinChoshoData_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKeishinChoshoData.SelectionChanged

        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)

            ' A newly selected cell needs a fresh click to open its drop-down.
            bUsedF4 = False

            ' After a Tab move, KeyDown has already called DispCell, so it is not repeated here.
            If bPressTab = False Then
                DispCell(dgv)
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Scrolls the outer base panel, not the grid, so the current cell is fully visible, then
    ''' records the resulting position.
    ''' </summary>
    Private Sub DispCell(ByVal dgv As DataGridView, Optional ByVal bTab As Boolean = False, Optional ByVal bShift As Boolean = False)

        Dim bLeft As Boolean
        Dim iLeftColumn As Integer
        Dim iCellLeft As Integer
        Dim iCellTop As Integer
        Dim iCellRight As Integer
        Dim iCellBottom As Integer
        Dim iWork As Integer
        Dim myRect As System.Drawing.Rectangle

        Try

            ' With no current cell, as after Leave, nothing is scrolled and CurrentPoint is left
            ' as it was.
            If dgv.CurrentCell Is Nothing Then
            Else
                iLeftColumn = 0

                With dgv
                    ' False requests the whole cell rectangle rather than only its visible part,
                    ' so the width and height below are the full cell size.
                    myRect = .GetCellDisplayRectangle(.CurrentCell.ColumnIndex, .CurrentCell.RowIndex, False)
                    ' The grid's own horizontal scroll is kept at the check column.
                    .FirstDisplayedScrollingColumnIndex = .Columns(sColCheckName).Index
                End With

                With pnlBase.HorizontalScroll
                    If .Visible Then
                        If bLeft = True Then
                            If bShift = False Then
                                .Value = .Minimum
                                dgv.FirstDisplayedScrollingColumnIndex = iLeftColumn
                            Else
                                .Value = .Maximum - .LargeChange - 1
                                dgv.FirstDisplayedScrollingColumnIndex = dgv.Columns.Count - 1
                            End If
                        Else
                            ' Converts the cell position to base-panel client coordinates: the
                            ' cell rectangle plus the sheet and grid offsets. A value of 0 or less
                            ' means the cell starts left of the visible area.
                            iCellLeft = myRect.Left + pnlSheet.Left + dgv.Left
                            iCellRight = iCellLeft + myRect.Width
                            If iCellLeft <= 0 Then
                                ' For example, a cell starting at -50 with Value 300 gives 250, so
                                ' the panel scrolls 50 pixels left and the cell's left edge
                                ' reaches 0.
                                iWork = .Value + iCellLeft
                                ' Scroll values are clamped between Minimum and Maximum -
                                ' LargeChange - 1.
                                If iWork > (.Maximum - .LargeChange - 1) Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf iWork > .Minimum Then
                                    ' For column 0 the row-header width is also subtracted, as
                                    ' long as the result stays above Minimum.
                                    If dgv.CurrentCell.ColumnIndex = iLeftColumn AndAlso _
                                                    iWork - dgv.RowHeadersWidth > .Minimum Then
                                        iWork = iWork - dgv.RowHeadersWidth
                                    End If
                                    .Value = iWork
                                Else
                                    .Value = .Minimum
                                End If
                            End If
                            ' LargeChange is the visible width, so a right edge beyond it means
                            ' the cell is cut off on the right.
                            If iCellRight > .LargeChange Then
                                ' A right edge at 900 with LargeChange 800 and Value 100 gives
                                ' 200, scrolling 100 pixels so the cell's right edge meets the
                                ' edge of the view.
                                iWork = .Value + iCellRight - .LargeChange
                                If iWork > (.Maximum - .LargeChange - 1) Then
                                    .Value = .Maximum - .LargeChange - 1
                                ElseIf iWork > .Minimum Then
                                    .Value = iWork
                                Else
                                    .Value = .Minimum
                                End If
                            End If
                        End If
                    End If
                End With
                With pnlBase.VerticalScroll
                    If .Visible Then
                        ' Vertical placement adds the sheet and grid offsets to the cell's top, as
                        ' the horizontal case does with the left edge.
                        iCellTop = myRect.Top + pnlSheet.Top + dgv.Top
                        iCellBottom = iCellTop + myRect.Height
                        If iCellTop <= 0 Then
                            iWork = .Value + iCellTop
                            If iWork > (.Maximum - .LargeChange - 1) Then
                                .Value = .Maximum - .LargeChange - 1
                            ElseIf iWork > .Minimum Then
                                If dgv.CurrentCell.RowIndex = 0 AndAlso _
                                    iWork - dgv.ColumnHeadersHeight > .Minimum Then
                                    iWork = iWork - dgv.RowHeadersWidth
                                End If
                                .Value = iWork
                            Else
                                .Value = .Minimum
                            End If
                        End If

                        If iCellBottom > .LargeChange Then
                            ' A cell bottom of 750 in a 700-pixel view with Value 0 gives 50.
                            iWork = .Value + iCellBottom - .LargeChange
                            If iWork > (.Maximum - .LargeChange - 1) Then
                                .Value = .Maximum - .LargeChange - 1
                            ElseIf iWork > .Minimum Then
                                .Value = iWork
                            Else
                                .Value = .Minimum
                            End If
                        End If
                    End If
                End With
                ' Recorded after scrolling, so later restores return here rather than to the
                ' previous position.
                CurrentPoint = pnlBase.AutoScrollPosition
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub dgvKeishinChoshoData_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvKeishinChoshoData.CellBeginEdit

        pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

    End Sub
    Private Sub dgvKeishinChoshoData_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKeishinChoshoData.CellEndEdit

        ' Ending an edit lets the next click on a combo open its drop-down again.
        bUsedF4 = False

    End Sub
    Private Sub dgvKeishinChoshoData_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKeishinChoshoData.CellMouseDown

        ' A press on a header position has a negative index and is ignored.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then
        Else
            bDrag = True

            iClickedRow = e.RowIndex
            iClickedColumn = e.ColumnIndex
        End If
    End Sub
    Private Sub dgvKeishinChoshoData_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvKeishinChoshoData.CellMouseUp

        Try
            bDrag = False

            ' A left click released on the same combo cell it was pressed on opens the drop-down
            ' by sending F4. bUsedF4 stops a second click from sending F4 again until the
            ' selection changes or editing ends.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Dim dgv As DataGridView = CType(sender, DataGridView)
                If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then
                ElseIf bUsedF4 = False AndAlso e.RowIndex = iClickedRow AndAlso e.ColumnIndex = iClickedColumn _
                        AndAlso TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then

                    ' SendKeys queues F4, which opens the current combo's drop-down once the grid
                    ' processes the key.
                    SendKeys.Send("{F4}")
                    bUsedF4 = True
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub dgvKeishinChoshoData_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKeishinChoshoData.Leave

        Try

            Dim dgv As DataGridView = CType(sender, DataGridView)

            With dgv
                If .CurrentCell Is Nothing Then
                Else
                    ' Commits pending edits and clears the current cell. This lets CellPainting
                    ' move the cell back to the check column when focus returns.
                    .EndEdit()
                    .CurrentCell = Nothing
                    bGotFocus = False
                End If
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keyboard navigation keeps the cursor in the check column and skips header rows. Enter and
    ''' Down go down, Tab and Right go to the next row, and Shift+Tab and Left go to the previous
    ''' row. Up stops at row 1. Delete and Backspace blank the selected check cells.
    ''' </summary>
    Private Sub dgvKeishinChoshoData_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvKeishinChoshoData.KeyDown

        Const sColCheck As String = sColCheckName

        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)

            If e.KeyCode = Keys.Enter Then
                ' Enter and Down only reposition the cell through MoveCellBelow. e.Handled is left
                ' False for Enter, Up and Down, so the grid still acts on the key after this
                ' reposition.
                MoveCellBelow(dgv)
                bPressTab = False
            ElseIf ((Not e.Shift) And (e.KeyCode = Keys.Tab)) OrElse (e.KeyCode = Keys.Right) Then
                If e.KeyCode = Keys.Tab Then
                    ' Tab on the last row moves to the last column and sends Tab, so focus leaves
                    ' the grid.
                    If dgv.CurrentCell.RowIndex = dgv.Rows.Count - 1 Then
                        dgv.CurrentCell = dgv(dgv.Columns.Count - 1, dgv.CurrentCell.RowIndex)
                        SendKeys.Send("{Tab}")
                        Exit Sub
                    End If
                End If
                ' From a text column, the cell moves to the check column without moving down.
                If dgv.Columns(dgv.CurrentCell.ColumnIndex).Name <> sColCheck Then
                    ' A non-check cell on a header row is first moved to the next row.
                    If dgv.CurrentCell.RowIndex = 0 OrElse dgv.CurrentCell.RowIndex = 5 Then
                        dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex + 1)
                    ElseIf ReCheck = True AndAlso dgv.CurrentCell.RowIndex = rNum_SaiseiKigyo Then
                        dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex + 1)
                    ElseIf ReCheck = False AndAlso dgv.CurrentCell.RowIndex = 32 Then
                        dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex + 1)
                    End If


                    ' MoveCellRight puts the cell in the check column of the row that is current
                    ' at this point.
                    MoveCellRight(dgv)
                Else
                    ' From row 4 the current cell is set to header row 5, so the Down sent next
                    ' lands on row 6. The same applies from 22 to 24 and from 31 to 33.
                    If dgv.CurrentCell.RowIndex = 4 Then
                        dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex + 1)
                    ElseIf ReCheck = True AndAlso dgv.CurrentCell.RowIndex = 22 Then
                        dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex + 1)
                    ElseIf ReCheck = False AndAlso dgv.CurrentCell.RowIndex = rNum_Shoshi Then
                        dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex + 1)
                    End If
                    ' The Down is queued, so it runs after this handler returns, starting from the
                    ' row set just above.
                    SendKeys.Send("{Down}")
                End If
                ' Handled keeps the grid from acting on Tab or Right itself.
                e.Handled = True
                If e.KeyCode = Keys.Tab Then
                    ' For Tab, DispCell runs now, and bPressTab stops the SelectionChanged raised
                    ' by the queued move from scrolling a second time.
                    DispCell(dgv, True)
                    bPressTab = True
                Else
                    bPressTab = False
                End If
                ' The base panel is scrolled near its right end so the check column stays visible.
                With pnlBase.HorizontalScroll
                    If .Visible Then
                        .Value = .Maximum - 100
                    End If
                End With
            ElseIf (e.Shift And e.KeyCode = Keys.Tab) OrElse (e.KeyCode = Keys.Left) Then
                ' Shift+Tab in the check column on row 1 leaves the grid backwards. From other
                ' rows, and for Left, it steps up one row.
                If e.KeyCode = Keys.Tab AndAlso dgv.Columns(dgv.CurrentCell.ColumnIndex).Name = sColCheck Then
                    If dgv.CurrentCell.RowIndex = 1 Then
                        dgv.CurrentCell = dgv(0, 0)
                        SendKeys.Send("+{Tab}")
                        Exit Sub
                    End If
                End If
                ' This mirrors the forward case: from row 6, 24 or 33 the current cell is set to
                ' the header, so the Up sent next lands on the row before it.
                If dgv.CurrentCell.RowIndex = 6 Then
                    dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex - 1)
                ElseIf ReCheck = True AndAlso dgv.CurrentCell.RowIndex = 24 Then
                    dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex - 1)
                ElseIf ReCheck = False AndAlso dgv.CurrentCell.RowIndex = rNum_OldKeishinHikae Then
                    dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex - 1)
                End If
                SendKeys.Send("{Up}")
                e.Handled = True
                If e.KeyCode = Keys.Tab Then
                    ' For Shift+Tab, the cell is pinned to the check column of the row that is
                    ' current before the queued Up runs.
                    dgv.CurrentCell = dgv(sColCheck, dgv.CurrentCell.RowIndex)
                    DispCell(dgv, True, True)
                    bPressTab = True
                Else
                    bPressTab = False
                End If
                With pnlBase.HorizontalScroll
                    If .Visible Then
                        .Value = .Maximum - 100
                    End If
                End With
            ElseIf e.KeyCode = Keys.Up Then
                ' Row 1 is the first data row. Up is swallowed there so header row 0 is never
                ' selected.
                If dgv.CurrentCell.RowIndex = 1 Then
                    e.Handled = True
                    Exit Sub
                End If
                ' MoveCellAbove leaves the cell on the row from which the grid's own Up lands on
                ' the next non-header row above.
                MoveCellAbove(dgv)
                bPressTab = False
            ElseIf e.KeyCode = Keys.Down Then
                MoveCellBelow(dgv)
                bPressTab = False
            ElseIf e.KeyCode = Keys.Delete Then
                dgvDelete()
            ElseIf e.KeyCode = Keys.Back Then
                ' Backspace blanks the cell and then opens it for editing.
                dgvDelete()
                dgvKeishinChoshoData.BeginEdit(True)
            End If

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Moves to the check column of the current row.
    ''' </summary>
    Private Sub MoveCellRight(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)

        Const sCheck As String = sColCheckName
        Dim iTan As Integer

        Try
            If bEditing = True Then
                iTan = -1
            Else
                iTan = 0
            End If
            With dgv
                If .CurrentCell Is Nothing Then
                Else
                    .CurrentCell = dgv(sCheck, .CurrentCell.RowIndex)
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Has the same effect as MoveCellRight: the check column of the current row, without a row
    ''' change.
    ''' </summary>
    Private Sub MoveCellLeft(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)

        Const sCheck As String = sColCheckName
        Dim iTan As Integer

        Try
            If bEditing = True Then
                iTan = 1
            Else
                iTan = 0
            End If
            With dgv
                If .CurrentCell Is Nothing Then
                Else
                    .CurrentCell = dgv(sCheck, .CurrentCell.RowIndex)
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Finds the row to leave the cell on before the grid's Up. From row 7 in the normal layout,
    ''' row 6 is not a header, so the cell stays on row 7 and the Up reaches row 6. From row 6, row
    ''' 5 is a header, so the loop goes on to 5, finds row 4 plain and leaves the cell on header row
    ''' 5; the Up then reaches row 4.
    ''' </summary>
    Private Sub MoveCellAbove(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)

        Dim ir As Integer
        Dim iTan As Integer

        Try

            If bEditing = True Then
                iTan = 1
            Else
                iTan = 0
            End If
            With dgv
                If .CurrentCell Is Nothing Then
                Else
                    ' The loop stops at row 1. From row 1, with header row 0 above it, no cell is
                    ' set.
                    For ir = .CurrentCell.RowIndex + iTan To 1 Step -1
                        If IsHeaderRow(ir - 1) = False Then
                            .CurrentCell = dgv(sColCheckName, ir)
                            Exit For
                        End If
                    Next ir
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirror of MoveCellAbove for Enter and Down. From row 3, row 4 is not a header, so the cell
    ''' stays on row 3 and the Down reaches row 4. From row 4, row 5 is a header, so the cell is
    ''' left on header row 5 and the Down reaches row 6.
    ''' </summary>
    Private Sub MoveCellBelow(ByVal dgv As DataGridView, Optional ByVal bEditing As Boolean = False)

        Dim ir As Integer
        Dim iTan As Integer

        Try

            If bEditing = True Then
                iTan = -1
            Else
                iTan = 0
            End If
            With dgv
                If .CurrentCell Is Nothing Then
                Else
                    ' On the last row the loop does not run, so the cell does not move. Rows.Count
                    ' - 2 keeps ir + 1 within the rows.
                    For ir = .CurrentCell.RowIndex + iTan To .Rows.Count - 2
                        If IsHeaderRow(ir + 1) = False Then
                            .CurrentCell = dgv(sColCheckName, ir)
                            Exit For
                        End If
                    Next ir
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Defines the header rows in one place for MoveCellAbove and MoveCellBelow: 0 and 5 in both
    ''' layouts, 23 in the re-examination layout and 32 in the normal one. CellPainting, KeyDown and
    ''' the combo key handler test the same rows inline, so a change must be made in all of them.
    ''' </summary>
    Private Function IsHeaderRow(ByVal iRow As Integer) As Boolean
        Return iRow = 0 OrElse iRow = 5 OrElse (ReCheck = True AndAlso iRow = rNum_SaiseiKigyo) OrElse (ReCheck = False AndAlso iRow = 32)
    End Function

    Private Sub dgvDelete()

        Dim dgvcell As DataGridViewCell
        Dim sColName As String
        Const sColCheck As String = sColCheckName

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' Only check-column cells in visible rows are reset to 0 (blank). Other selected cells
            ' are left alone.
            For Each dgvcell In dgvKeishinChoshoData.SelectedCells
                If dgvKeishinChoshoData.Rows(dgvcell.RowIndex).Visible = True Then
                    sColName = dgvKeishinChoshoData.Columns(dgvcell.ColumnIndex).Name
                    If sColName = sColCheck Then
                        dgvcell.Value = 0
                        ' bEdit is set even when the cell already held 0.
                        bEdit = True
                    End If
                End If
            Next

            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception

            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    '確認欄のコンボ：値 0～3 を記号で見せ、選んだ記号を値に戻す（Mono のコンボセルは表示名と値を変換しない）
    Private Sub dgvKeishinChoshoData_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvKeishinChoshoData.CellFormatting
        FormatComboCell(dgvKeishinChoshoData, e)
    End Sub

    Private Sub dgvKeishinChoshoData_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvKeishinChoshoData.DataError
        ' ThrowException False stops the grid from throwing when a combo value does not match its
        ' list; ComboCellDataError then handles the cell.
        e.ThrowException = False
        ComboCellDataError(dgvKeishinChoshoData, e)
    End Sub

    Private Sub dgvKeishinChoshoData_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvKeishinChoshoData.CurrentCellDirtyStateChanged

        With dgvKeishinChoshoData
            ' The text columns are read-only, so only a change in a check combo marks the form as
            ' edited.
            If bLoad = False And Not TypeOf .CurrentCell Is DataGridViewTextBoxCell Then
                bEdit = True
            End If
        End With

        pnlBase.AutoScrollPosition = New System.Drawing.Point(CurrentPoint.X * -1, CurrentPoint.Y * -1)

    End Sub

    ''' <summary>
    ''' Reads the single non-disabled row for the current data file and fills the active layout's
    ''' check cells. Returns False on a lock, open or read failure. Every exit closes the database
    ''' and releases the lock.
    ''' </summary>
    Private Function LoadKeishinChoshoData() As Boolean

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' gstrDataPath is a shared global. It is set to DataFolderPath before the lock and
            ' open calls, on load and on save alike.
            gstrDataPath = DataFolderPath

            Dim lRtn As Long

            lRtn = LockPrefCustomMDB()

            ' A lock result of 0 or less is a failure. The user may retry until the lock succeeds,
            ' or cancel, which returns False.
            If lRtn <= 0 Then
                Do
                    Dim result As DialogResult
                    result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ読込", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Exclamation)
                    If result <> Windows.Forms.DialogResult.OK Then
                        ' Cancelling also calls UnLockPrefCustomMDB, as every exit path of this
                        ' function does.
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lRtn = LockPrefCustomMDB()
                Loop Until lRtn > 0
            End If

            ' If the database cannot be opened, the lock is released before returning False.
            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rsKEISHIN_CHOSHO As New ADODB.Recordset
            Dim DataFileID As Double
            Dim strSQL As String
            DataFileID = GetDataFileID()

            ' Only data sources 1 and 2 are supported; any other UseID fails without reading.
            If (UseID = 1) Or (UseID = 2) Then
                ' MakeWHERESection builds the filter for the current data file from DataFileIDStr,
                ' and " AND disabled = 0" is appended to it, which limits the read to rows not
                ' marked disabled.
                strSQL = "SELECT * FROM " & tblName_KEISHIN_CHOSHO & _
                            MakeWHERESection(DataFileIDStr) & _
                            " AND disabled = 0"
                ' Uses a dynamic cursor with read-only locking, since nothing is written here.
                rsKEISHIN_CHOSHO.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If


            ' With no stored row, the check cells keep their initial 0 and the load still
            ' succeeds.
            If rsKEISHIN_CHOSHO.BOF = False And rsKEISHIN_CHOSHO.EOF = False Then

                ' Only the first matching row is read; further rows for the same data file are not
                ' looked at.
                rsKEISHIN_CHOSHO.MoveFirst()
                ' Both layouts share one row. Each layout reads only its own fields, and only the
                ' normal layout reads Biko.
                If ReCheck = False Then

                    ' Each field is paired with its row here and again in SaveKeishinChoshoData.
                    ' The two lists must stay in step, or a mark would be read from one field and
                    ' saved into another.
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KeishinShinseisho, rNum_KeishinShinseisho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Kankodaka, rNum_Kankodaka)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Sonota, rNum_Sonota)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_GijutsuShokuin, rNum_GijutsuShokuin)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_BunsekiKekka, rNum_BunsekiKekka)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_OldKeishinKekka, rNum_OldKeishinKekka)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KojiKeireki, rNum_KojiKeireki)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Keiyakusho, rNum_Keiyakusho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KeiyakuKakunin, rNum_KeiyakuKakunin)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_ShikakuKakunin, rNum_ShikakuKakunin)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KanriGijutsusha, rNum_KanriGijutsusha)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KinmuJittaiShomei, rNum_KinmuJittaiShomei)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KeizokuKoyo, rNum_KeizokuKoyo)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_HiHokenDaicho, rNum_HiHokenDaicho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_HokenNofuShomei, rNum_HokenNofuShomei)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_ShakaiHokenKanyu, rNum_ShakaiHokenKanyu)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KentaikyoKanyu, rNum_KentaikyoKanyu)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_TaishokuIchijikin, rNum_TaishokuIchijikin)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KigyoNenkin, rNum_KigyoNenkin)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_HoteigaiRosai, rNum_HoteigaiRosai)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_SaiseiKigyo, rNum_SaiseiKigyo)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_BosaiKyotei, rNum_BosaiKyotei)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KansaJushin, rNum_KansaJushin)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KeiriJimu, rNum_KeiriJimu)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KikaiIchiran, rNum_KikaiIchiran)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_ShoyuLeaseKeiyaku, rNum_ShoyuLeaseKeiyaku)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_JishukensaKiroku, rNum_JishukensaKiroku)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_ISO_Shomei, rNum_ISO_Shomei)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Shoshi, rNum_Shoshi)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_OldKeishinHikae, rNum_OldKeishinHikae)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KakuteiShinkoku_ShotokuZei, rNum_KakuteiShinkoku_ShotokuZei)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KakuteiShinkoku_ShohiZei, rNum_KakuteiShinkoku_ShohiZei)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_KessanHenko, rNum_KessanHenko)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_UkeoiDaikinNyukin, rNum_UkeoiDaikinNyukin)
                    ' txtBiko is set while bLoad is True, so TextChanged does not mark an edit.
                    txtBiko.Text = LoadData(rsKEISHIN_CHOSHO, tFld_Biko)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_ShukkinKyuyo, rNum_ShukkinKyuyo)
                Else

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_KeishinShinseisho, rNum_Re_KeishinShinseisho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Kankodaka, rNum_Re_Kankodaka)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Sonota, rNum_Re_Sonota)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_GijutsuShokuin, rNum_Re_GijutsuShokuin)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_OldKeishinShinseisho, rNum_Re_OldKeishinShinseisho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_BunsekiKekka, rNum_Re_BunsekiKekka)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_KinmuJittaiShomei, rNum_Re_KinmuJittaiShomei)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_Koho_HokenKettei, rNum_Re_Shaho_Koho_HokenKettei)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_Koho_HiHokenDaicho, rNum_Re_Shaho_Koho_HiHokenDaicho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_HokenKettei, rNum_Re_Shaho_HokenKettei)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_Hokensho, rNum_Re_Shaho_Hokensho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_HiHokenDaicho, rNum_Re_Shaho_HiHokenDaicho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Koho_Hokensho, rNum_Re_Koho_Hokensho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Koho_HiHokenDaicho, rNum_Re_Koho_HiHokenDaicho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Other_Hokensho, rNum_Re_Other_Hokensho)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_Other_KinmuKakunin, rNum_Re_Other_KinmuKakunin)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_KeizokuKoyo, rNum_Re_KeizokuKoyo)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_KikaiIchiran, rNum_Re_KikaiIchiran)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_ShoyuLeaseKeiyaku, rNum_Re_ShoyuLeaseKeiyaku)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_JishukensaKiroku, rNum_Re_JishukensaKiroku)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_ISO_Shomei, rNum_Re_ISO_Shomei)

                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_ShinseiShoruiFukuhon, rNum_Re_ShinseiShoruiFukuhon)
                    LoadColCheck(rsKEISHIN_CHOSHO, tFld_Re_HenshinFuto, rNum_Re_HenshinFuto)

                End If
            End If

            ' On success the recordset, the database and the lock are released, in that order.
            rsKEISHIN_CHOSHO.Close()
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception

            ' On any exception the database is closed and the lock is released before returning
            ' False.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Null and any value outside 1–3 load as 0. A value CInt cannot convert raises inside the Try,
    ''' so the cell keeps its initial 0.
    ''' </summary>
    Private Sub LoadColCheck(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal RowIndex As Integer)

        Try

            If IsDBNull(rs.Fields(tFldName).Value) = False Then
                If CInt(rs.Fields(tFldName).Value) = 1 Then
                    dgvKeishinChoshoData(sColCheckName, RowIndex).Value = 1
                ElseIf CInt(rs.Fields(tFldName).Value) = 2 Then
                    dgvKeishinChoshoData(sColCheckName, RowIndex).Value = 2
                ElseIf CInt(rs.Fields(tFldName).Value) = 3 Then
                    dgvKeishinChoshoData(sColCheckName, RowIndex).Value = 3
                Else
                    ' Numbers such as 0 or 4 fall through to here and show as blank.
                    dgvKeishinChoshoData(sColCheckName, RowIndex).Value = 0
                End If
            Else
                dgvKeishinChoshoData(sColCheckName, RowIndex).Value = 0
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Writes the active layout's check values into the current data file's row, adding the row if
    ''' it is absent. Returns False on any failure, and always closes the database and releases the
    ''' lock.
    ''' </summary>
    Private Function SaveKeishinChoshoData() As Boolean

        Try

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            gstrDataPath = DataFolderPath

            Dim lRtn As Long

            lRtn = LockPrefCustomMDB()

            ' The same retry loop as the load, with the save caption.
            If lRtn <= 0 Then
                Do
                    Dim result As DialogResult
                    result = MessageBox.Show("データベースに接続できません。再接続を行いますか？　", "データ保存", Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Exclamation)
                    If result <> Windows.Forms.DialogResult.OK Then
                        UnLockPrefCustomMDB()
                        System.Windows.Forms.Cursor.Current = Cursors.Default
                        Return False
                    End If
                    lRtn = LockPrefCustomMDB()
                Loop Until lRtn > 0
            End If

            If OpenDBPrefCustom() = False Then
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            Dim rsKEISHIN_CHOSHO As New ADODB.Recordset
            Dim DataFileID As Double
            Dim strSQL As String
            ' NewRecFlg records whether AddNew was used, for the InetCheckDate step at the end.
            Dim NewRecFlg As Boolean
            DataFileID = GetDataFileID()

            If (UseID = 1) Or (UseID = 2) Then
                strSQL = "SELECT * FROM " & tblName_KEISHIN_CHOSHO & _
                            MakeWHERESection(DataFileIDStr) & _
                            " AND disabled = 0"
                ' Optimistic locking allows the row to be updated in place; the load uses a
                ' read-only cursor instead.
                rsKEISHIN_CHOSHO.Open(strSQL, CNPrefCustom, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            If rsKEISHIN_CHOSHO.BOF = False And rsKEISHIN_CHOSHO.EOF = False Then
                NewRecFlg = False
                rsKEISHIN_CHOSHO.MoveFirst()
            Else
                NewRecFlg = True
                ' With no existing row, a new one is added; it is later given a null
                ' InetCheckDate.
                rsKEISHIN_CHOSHO.AddNew()
            End If
            ' Each Update(field, value) call writes one field of the current record.
            rsKEISHIN_CHOSHO.Update("disabled", 0)
            ' CustomerID and the file-identifier columns are written on each save. An existing row
            ' gets the same values again, and a new row gets its key.
            rsKEISHIN_CHOSHO.Update("CustomerID", CustID)
            ' Data source 1 stores the file identifiers in DataFileID and DataFileIDStr; data
            ' source 2 stores them in the _KY columns.
            If UseID = 1 Then       'データベース１
                rsKEISHIN_CHOSHO.Update("DataFileID", DataFileID)
                rsKEISHIN_CHOSHO.Update("DataFileIDStr", DataFileIDStr)
            ElseIf UseID = 2 Then   'データベース２
                rsKEISHIN_CHOSHO.Update("DataFileID_KY", DataFileID)
                rsKEISHIN_CHOSHO.Update("DataFileIDStr_KY", DataFileIDStr)
            Else
                CloseDBPrefCustom()
                UnLockPrefCustomMDB()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If

            ' Only the active layout's fields are written. Saving one layout leaves the other
            ' layout's marks unchanged, and a re-examination save also leaves Biko unchanged.
            If ReCheck = False Then

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KeishinShinseisho, rNum_KeishinShinseisho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Kankodaka, rNum_Kankodaka)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Sonota, rNum_Sonota)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_GijutsuShokuin, rNum_GijutsuShokuin)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_BunsekiKekka, rNum_BunsekiKekka)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_OldKeishinKekka, rNum_OldKeishinKekka)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KojiKeireki, rNum_KojiKeireki)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Keiyakusho, rNum_Keiyakusho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KeiyakuKakunin, rNum_KeiyakuKakunin)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_ShikakuKakunin, rNum_ShikakuKakunin)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KanriGijutsusha, rNum_KanriGijutsusha)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KinmuJittaiShomei, rNum_KinmuJittaiShomei)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KeizokuKoyo, rNum_KeizokuKoyo)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_HiHokenDaicho, rNum_HiHokenDaicho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_HokenNofuShomei, rNum_HokenNofuShomei)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_ShakaiHokenKanyu, rNum_ShakaiHokenKanyu)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KentaikyoKanyu, rNum_KentaikyoKanyu)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_TaishokuIchijikin, rNum_TaishokuIchijikin)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KigyoNenkin, rNum_KigyoNenkin)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_HoteigaiRosai, rNum_HoteigaiRosai)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_SaiseiKigyo, rNum_SaiseiKigyo)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_BosaiKyotei, rNum_BosaiKyotei)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KansaJushin, rNum_KansaJushin)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KeiriJimu, rNum_KeiriJimu)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KikaiIchiran, rNum_KikaiIchiran)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_ShoyuLeaseKeiyaku, rNum_ShoyuLeaseKeiyaku)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_JishukensaKiroku, rNum_JishukensaKiroku)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_ISO_Shomei, rNum_ISO_Shomei)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Shoshi, rNum_Shoshi)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_OldKeishinHikae, rNum_OldKeishinHikae)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KakuteiShinkoku_ShotokuZei, rNum_KakuteiShinkoku_ShotokuZei)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KakuteiShinkoku_ShohiZei, rNum_KakuteiShinkoku_ShohiZei)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_KessanHenko, rNum_KessanHenko)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_UkeoiDaikinNyukin, rNum_UkeoiDaikinNyukin)
                ' The remarks text goes through UpdateData, the counterpart of the LoadData read
                ' in the load.
                UpdateData(rsKEISHIN_CHOSHO, tFld_Biko, txtBiko.Text)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_ShukkinKyuyo, rNum_ShukkinKyuyo)
            Else

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_KeishinShinseisho, rNum_Re_KeishinShinseisho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Kankodaka, rNum_Re_Kankodaka)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Sonota, rNum_Re_Sonota)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_GijutsuShokuin, rNum_Re_GijutsuShokuin)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_OldKeishinShinseisho, rNum_Re_OldKeishinShinseisho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_BunsekiKekka, rNum_Re_BunsekiKekka)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_KinmuJittaiShomei, rNum_Re_KinmuJittaiShomei)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_Koho_HokenKettei, rNum_Re_Shaho_Koho_HokenKettei)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_Koho_HiHokenDaicho, rNum_Re_Shaho_Koho_HiHokenDaicho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_HokenKettei, rNum_Re_Shaho_HokenKettei)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_Hokensho, rNum_Re_Shaho_Hokensho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Shaho_HiHokenDaicho, rNum_Re_Shaho_HiHokenDaicho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Koho_Hokensho, rNum_Re_Koho_Hokensho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Koho_HiHokenDaicho, rNum_Re_Koho_HiHokenDaicho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Other_Hokensho, rNum_Re_Other_Hokensho)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_Other_KinmuKakunin, rNum_Re_Other_KinmuKakunin)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_KeizokuKoyo, rNum_Re_KeizokuKoyo)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_KikaiIchiran, rNum_Re_KikaiIchiran)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_ShoyuLeaseKeiyaku, rNum_Re_ShoyuLeaseKeiyaku)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_JishukensaKiroku, rNum_Re_JishukensaKiroku)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_ISO_Shomei, rNum_Re_ISO_Shomei)

                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_ShinseiShoruiFukuhon, rNum_Re_ShinseiShoruiFukuhon)
                SaveColCheck(rsKEISHIN_CHOSHO, tFld_Re_HenshinFuto, rNum_Re_HenshinFuto)
            End If

            ' RecordUpdate receives the save time on every save.
            rsKEISHIN_CHOSHO.Update("RecordUpdate", Now)
            If NewRecFlg = True Then
                ' A new row is given a null InetCheckDate; an existing row keeps whatever value it
                ' held.
                rsKEISHIN_CHOSHO.Update("InetCheckDate", System.DBNull.Value)
            End If

            rsKEISHIN_CHOSHO.Close()

            CloseDBPrefCustom()
            UnLockPrefCustomMDB()

            System.Windows.Forms.Cursor.Current = Cursors.Default

            Return True

        Catch ex As Exception

            ' On any exception the database is closed and the lock is released. Fields written
            ' before the failure are not rolled back by this code.
            CloseDBPrefCustom()
            UnLockPrefCustomMDB()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return False

        End Try

    End Function
    ''' <summary>
    ''' Writes one check cell's mark into its field. Every call writes a value, 0 for a blank, so a
    ''' save overwrites all of the active layout's marks, not only the ones that changed.
    ''' </summary>
    Private Sub SaveColCheck(ByRef rs As ADODB.Recordset, ByVal tFldName As String, ByVal RowIndex As Integer)

        Try

            ' The cell value is compared as text, so an Integer or a string 1–3 both match.
            ' Anything else, including Nothing, stores 0. A failed Update is swallowed and that
            ' field is not written.
            If CStr(dgvKeishinChoshoData(sColCheckName, RowIndex).Value) = "1" Then                 '○

                rs.Update(tFldName, 1)

            ElseIf CStr(dgvKeishinChoshoData(sColCheckName, RowIndex).Value) = "2" Then             '×

                rs.Update(tFldName, 2)

            ElseIf CStr(dgvKeishinChoshoData(sColCheckName, RowIndex).Value) = "3" Then             '－

                rs.Update(tFldName, 3)

            Else

                rs.Update(tFldName, 0)

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Shows an error and returns False when the save fails. On success it clears bEdit and calls
    ''' SaveRegFlag.
    ''' </summary>
    Private Function SaveData() As Boolean

        ' The function name serves as the return variable. It starts True and becomes False only
        ' when the save fails.
        SaveData = True

        If SaveKeishinChoshoData() = False Then
            MessageBox.Show("データを保存できませんでした。　", "データ保存", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveData = True Then

            ' Clearing bEdit stops FormClosing and the print handlers from asking again about
            ' edits that are now saved.
            bEdit = False
            SaveRegFlag()

        End If

    End Function

    ''' <summary>
    ''' Must be set before the form loads.
    ''' </summary>
    Public WriteOnly Property SetCustID() As Long
        Set(ByVal value As Long)
            CustID = value
        End Set
    End Property

    ''' <summary>
    ''' True selects the re-examination layout and hides the remarks field. Load, save, painting and
    ''' printing then use the Re_ fields and rows. Must be set before the form loads.
    ''' </summary>
    Public WriteOnly Property SetReCheck() As Boolean
        Set(ByVal value As Boolean)
            ReCheck = value
        End Set
    End Property

End Class

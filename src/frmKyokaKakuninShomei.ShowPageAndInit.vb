' Fills the form's controls from one page record and sets up the icons, the choice list and the
' sheet layout. ShowCurrentPageData reads KyokaKakuninShomeiPageRec(CurrentPage - 1), so
' CurrentPage counts from 1 while the page array counts from 0. bShow is True while the controls
' are being filled and is reset to False both at the end and on error. InitCboKakuninShomei has to
' run before ShowCurrentPageData, because the page's stored value is matched against the combo
' items' values. The menu, toolbar and context-menu routines all take their images by key from
' frmIcon.imglstMain256, and InitPnlSheet sizes and centres the sheet panel around the grid.
Option Explicit On

Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Imports cymefen.clsKyokaGyoshuData
Imports cymefen.clsCommon
Imports cymefen.modConst

Partial Public Class frmKyokaKakuninShomei
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current page record into the combo, the three text boxes and the first PageRow
    ''' rows of the grid. Every conversion happens here for display only; the record itself is never
    ''' changed by this method.
    ''' </summary>
    Private Sub ShowCurrentPageData()
        Dim iRow As Integer
        Dim iCol As Integer

        Dim sTmp As String

        Try

            Cursor.Current = Cursors.WaitCursor
            bShow = True
            ' On page 1 or below there is no earlier page to copy from, so the previous-copy
            ' button is disabled.
            If CurrentPage <= 1 Then
                btnPrevCopy.Enabled = False
            Else
                btnPrevCopy.Enabled = True
            End If
            ' Only when PrefCode is 12 and CheckInputKyokaGyoshaData returns False for the current
            ' record is LoadWsKihonData called on that same record, before anything is shown.
            ' Other PrefCode values display the record as it stands.
            Select Case PrefCode
                Case 12
                    If CheckInputKyokaGyoshaData( _
                            KyokaKakuninShomeiPageRec(CurrentPage - 1)) = False Then
                        LoadWsKihonData(KyokaKakuninShomeiPageRec(CurrentPage - 1))
                    End If
            End Select
            With KyokaKakuninShomeiPageRec(CurrentPage - 1)
                ' The selection is cleared first so that a page whose iKakuninShomei matches no
                ' item shows an empty combo instead of the previous page's choice. With the list
                ' from InitCboKakuninShomei, a value of 2 selects index 1 and a value of 0 selects
                ' nothing.
                cboKakuninShomei.SelectedIndex = -1
                For iRow = 0 To cboKakuninShomei.Items.Count - 1
                    Dim Obj As Object = cboKakuninShomei.Items(iRow)
                    ' Only DictionaryEntry items are compared, and the loop stops at the first
                    ' item whose Value equals iKakuninShomei.
                    If TypeOf Obj Is System.Collections.DictionaryEntry Then
                        If CInt(CType(Obj, System.Collections.DictionaryEntry).Value) = .iKakuninShomei Then
                            cboKakuninShomei.SelectedIndex = iRow
                            Exit For
                        End If
                    End If
                Next iRow
                ' A count of zero or below is shown as "1". For example, iNeedNum 0 shows "1" and
                ' iNeedNum 3 shows "3".
                If .iNeedNum <= 0 Then
                    txtNeedNum.Text = "1"
                Else
                    txtNeedNum.Text = CStr(.iNeedNum)
                End If
                ' Nothing here means the default value of the field's type, so a record with no
                ' submit date gets an empty text box instead of a converted date.
                If .dSubmitDate <> Nothing Then
                    txtSubmitDate.Text = ConvertToDateFromNum(.dSubmitDate)
                Else
                    txtSubmitDate.Text = ""
                End If
                txtKyokaCorpName.Text = .sKyokaCorpName
                txtKyokaApfName.Text = .sKyokaApfName
                txtKyokaAddress.Text = .sKyokaAddress
                ' Grid row iRow always shows KyokaGyoshuData(iRow). The grid and the array must
                ' each hold at least PageRow entries; otherwise the index error is caught below
                ' and the page is left partly filled.
                For iRow = 0 To (PageRow - 1)
                    For iCol = 0 To (dgvKyokaGyoshuData.Columns.Count - 1)
                        With dgvKyokaGyoshuData.Rows(iRow).Cells(iCol)
                            ' Columns are matched by their Name against CStr of each
                            ' colKyokaGyoshu member, so a column's Name must equal that string. A
                            ' column that matches no case is left untouched.
                            Select Case dgvKyokaGyoshuData.Columns(iCol).Name
                                Case CStr(colKyokaGyoshu.Min)
                                    ' Only the codes 0, 1 and 2 are shown as they are; any other
                                    ' code, such as 5 or -1, is shown as 0.
                                    Select Case KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iMinCode
                                        Case 0, 1, 2
                                            .Value = KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iMinCode
                                        Case Else
                                            .Value = 0
                                    End Select
                                Case CStr(colKyokaGyoshu.PmtDate)
                                    ' A default date gives an empty cell; any other date goes
                                    ' through ConvertToDateFromNumShort, the short form, unlike
                                    ' the submit date box above.
                                    If KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).dPmtDate <> Nothing Then
                                        .Value = ConvertToDateFromNumShort(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).dPmtDate)
                                    Else
                                        .Value = ""
                                    End If
                                Case CStr(colKyokaGyoshu.PmtType)
                                    '業種許可種類：一般、特定、一般特定
                                    sTmp = KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).sPmtType
                                    ' The tests run in order and the first match wins. Text
                                    ' containing both 般 and 特 becomes 般特; otherwise any text
                                    ' containing 一般 becomes 般, and any text containing 特定 becomes
                                    ' 特. Unrecognised or empty text gives an empty cell.
                                    If Len(sTmp) > 0 Then
                                        ' And binds tighter than OrElse, so this test is the exact
                                        ' text 般特 OrElse (contains 般 And contains 特). Worked
                                        ' examples: 一般特定 becomes 般特, 特定建設 becomes 特, and 一般
                                        ' becomes 般.
                                        If sTmp = "般特" OrElse sTmp.IndexOf("般") >= 0 And sTmp.IndexOf("特") >= 0 Then
                                            .Value = "般特"
                                        ElseIf sTmp = "般" OrElse sTmp.IndexOf("一般") >= 0 Then
                                            .Value = "般"
                                        ElseIf sTmp = "特" OrElse sTmp.IndexOf("特定") >= 0 Then
                                            .Value = "特"
                                        Else
                                            .Value = ""
                                        End If
                                    Else
                                        .Value = ""
                                    End If
                                Case CStr(colKyokaGyoshu.PmtYear)
                                    '許可番号（Ａ：有効期間）
                                    .Value = KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).sPmtYear
                                Case CStr(colKyokaGyoshu.PmtNo)
                                    '許可番号（Ｂ：番号）
                                    .Value = KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).sPmtNo
                                ' Each trade column gets its record field converted with CStr, so
                                ' whatever the record holds, zero included, is shown as text. The
                                ' Tobi column reads the field iTobiDoko.
                                Case CStr(colKyokaGyoshu.Doboku)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iDoboku)
                                Case CStr(colKyokaGyoshu.Kenchiku)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iKenchiku)
                                Case CStr(colKyokaGyoshu.Daiku)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iDaiku)
                                Case CStr(colKyokaGyoshu.Sakan)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iSakan)
                                Case CStr(colKyokaGyoshu.Tobi)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iTobiDoko)
                                Case CStr(colKyokaGyoshu.Ishi)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iIshi)
                                Case CStr(colKyokaGyoshu.Yane)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iYane)
                                Case CStr(colKyokaGyoshu.Denki)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iDenki)
                                Case CStr(colKyokaGyoshu.Kan)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iKan)
                                Case CStr(colKyokaGyoshu.Tile)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iTile)
                                Case CStr(colKyokaGyoshu.KoKozobutsu)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iKoKozobutsu)
                                Case CStr(colKyokaGyoshu.Tekkin)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iTekkin)
                                Case CStr(colKyokaGyoshu.Hoso)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iHoso)
                                Case CStr(colKyokaGyoshu.Shunsetsu)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iShunsetsu)
                                Case CStr(colKyokaGyoshu.Bankin)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iBankin)
                                Case CStr(colKyokaGyoshu.Glass)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iGlass)
                                Case CStr(colKyokaGyoshu.Toso)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iToso)
                                Case CStr(colKyokaGyoshu.Bosui)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iBosui)
                                Case CStr(colKyokaGyoshu.Naiso)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iNaiso)
                                Case CStr(colKyokaGyoshu.KikaiKigu)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iKikaiKigu)
                                Case CStr(colKyokaGyoshu.NetsuZetsuen)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iNetsuZetsuen)
                                Case CStr(colKyokaGyoshu.DenkiTsushin)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iDenkiTsushin)
                                Case CStr(colKyokaGyoshu.Zoen)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iZoen)
                                Case CStr(colKyokaGyoshu.Sakusei)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iSakusei)
                                Case CStr(colKyokaGyoshu.Tategu)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iTategu)
                                Case CStr(colKyokaGyoshu.Suido)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iSuido)
                                Case CStr(colKyokaGyoshu.Shobo)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iShobo)
                                Case CStr(colKyokaGyoshu.Seiso)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iSeiso)
                                Case CStr(colKyokaGyoshu.Kaitai)
                                    .Value = CStr(KyokaKakuninShomeiPageRec(CurrentPage - 1).KyokaGyoshuData(iRow).iKaitai)
                            End Select
                        End With
                    Next iCol
                Next iRow
            End With
            ' On success the flag and the cursor are restored here; the Catch does the same, so
            ' neither is left set after a failure.
            bShow = False
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The exception is swallowed with no message, so any controls already filled keep
            ' their new values and the rest keep the previous page's.
            bShow = False
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets each main-menu item's image from the shared image list by key. ImageList.Images with an
    ''' unknown key returns Nothing, which leaves that item without an image. Any exception, for
    ''' example if the list is Nothing, is swallowed, and the remaining items are not set.
    ''' </summary>
    Private Sub InitMnu()
        Dim ImgList As System.Windows.Forms.ImageList

        Try
            ImgList = frmIcon.imglstMain256
            mnuFileSave.Image = ImgList.Images("IDM_MNUFILEOVWRITE")
            mnuFilePrint.Image = ImgList.Images("IDM_MNUFILEPRINT")
            mnuFilePreview.Image = ImgList.Images("IDM_MNUFILEPREV")
            mnuFileExit.Image = ImgList.Images("IDM_MNUFILEEXIT")
            mnuEditCut.Image = ImgList.Images("IDM_MNUEDITCUT")
            mnuEditCopy.Image = ImgList.Images("IDM_MNUEDITCOPY")
            mnuEditPaste.Image = ImgList.Images("IDM_MNUEDITPASTE")
            mnuEditDelete.Image = ImgList.Images("IDM_MNUEDITDEL")
            mnuEditInsertRow.Image = ImgList.Images("IDM_MNUINSROW")
            mnuEditDeleteRow.Image = ImgList.Images("IDM_MNUEDITDELROW")
            mnuPEditInsertPage.Image = ImgList.Images("IDM_MNUINSPAGE")
            mnuPEditAddPage.Image = ImgList.Images("IDM_MNUINSADDPAGE")
            mnuPEditDeletePage.Image = ImgList.Images("IDM_MNUEDITPAGEDEL")
            mnuViewTopPage.Image = ImgList.Images("IDM_MNUVIEWTOP")
            mnuViewPrevPage.Image = ImgList.Images("IDM_MNUVIEWPREV")
            mnuViewNextPage.Image = ImgList.Images("IDM_MNUVIEWNEXT")
            mnuViewLastPage.Image = ImgList.Images("IDM_MNUVIEWLAST")
            ' This only clears the local variable; the image list itself stays with frmIcon.
            ImgList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same keys as InitMnu, so each toolbar button shows the same icon as its matching
    ''' menu item. Errors are swallowed in the same way.
    ''' </summary>
    Private Sub InitTlb()
        Dim ImgList As System.Windows.Forms.ImageList

        Try
            ImgList = frmIcon.imglstMain256
            tlbBtnExit.Image = ImgList.Images("IDM_MNUFILEEXIT")
            tlbBtnSave.Image = ImgList.Images("IDM_MNUFILEOVWRITE")
            tlbBtnPrint.Image = ImgList.Images("IDM_MNUFILEPRINT")
            tlbBtnPreview.Image = ImgList.Images("IDM_MNUFILEPREV")
            tlbBtnCut.Image = ImgList.Images("IDM_MNUEDITCUT")
            tlbBtnCopy.Image = ImgList.Images("IDM_MNUEDITCOPY")
            tlbBtnPaste.Image = ImgList.Images("IDM_MNUEDITPASTE")
            tlbBtnDelete.Image = ImgList.Images("IDM_MNUEDITDEL")
            tlbBtnViewTopPage.Image = ImgList.Images("IDM_MNUVIEWTOP")
            tlbBtnViewPrevPage.Image = ImgList.Images("IDM_MNUVIEWPREV")
            tlbBtnViewNextPage.Image = ImgList.Images("IDM_MNUVIEWNEXT")
            tlbBtnViewLastPage.Image = ImgList.Images("IDM_MNUVIEWLAST")
            tlbBtnInsertRow.Image = ImgList.Images("IDM_MNUINSROW")
            tlbBtnDeleteRow.Image = ImgList.Images("IDM_MNUEDITDELROW")
            tlbBtnInsertPage.Image = ImgList.Images("IDM_MNUINSPAGE")
            tlbBtnAddPage.Image = ImgList.Images("IDM_MNUINSADDPAGE")
            tlbBtnDeletePage.Image = ImgList.Images("IDM_MNUEDITPAGEDEL")
            ImgList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gives the context menu's cut, copy, paste, delete and row items the same icons as the main
    ''' menu.
    ''' </summary>
    Private Sub InitContMnu()
        Dim ImgList As System.Windows.Forms.ImageList

        Try
            ImgList = frmIcon.imglstMain256
            contMnuCut.Image = ImgList.Images("IDM_MNUEDITCUT")
            contMnuCopy.Image = ImgList.Images("IDM_MNUEDITCOPY")
            contMnuPaste.Image = ImgList.Images("IDM_MNUEDITPASTE")
            contMnuDelete.Image = ImgList.Images("IDM_MNUEDITDEL")
            contMnuInsertRow.Image = ImgList.Images("IDM_MNUINSROW")
            contMnuDeleteRow.Image = ImgList.Images("IDM_MNUEDITDELROW")
            ImgList = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the choice combo with two entries. Each entry shows its Key text, and its Value of 1
    ''' or 2 is what ShowCurrentPageData compares with iKakuninShomei. DropDownList stops free
    ''' typing, so only those two values can be chosen.
    ''' </summary>
    Public Sub InitCboKakuninShomei()
        ' Any error in the setup is skipped and the next statement runs; error handling returns to
        ' normal at the end.
        On Error Resume Next
        With cboKakuninShomei
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DisplayMember = "Key"
            With .Items
                ' Clearing first means calling this again does not add the two entries twice.
                .Clear()
                .Add(New System.Collections.DictionaryEntry("確認願", 1))
                .Add(New System.Collections.DictionaryEntry("証明願", 2))
            End With
        End With
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Lays out the sheet panel, its shadow panel and the title inside pnlBase, in one of three
    ''' cases chosen by how wide pnlBase is compared with the grid's width.
    ''' </summary>
    Private Sub InitPnlSheet()
        Dim OrgPnlSheetWidth As Integer
        Dim OrgPnlSheetHeight As Integer
        Dim DgvOsWidth As Integer

        ' The sheet's starting size is saved before any change, because both the size difference
        ' and the height check below are measured against it.
        OrgPnlSheetWidth = pnlSheet.Width     '用紙Panel初期幅
        OrgPnlSheetHeight = pnlSheet.Height   '用紙Panel初期高さ

        ' InitDgvJitsumuMoshitateData is called before DgvWidth is read below.
        Call InitDgvJitsumuMoshitateData()

        ' Scrolling is off while positions are set and is turned back on at the end of the method.
        pnlBase.Dock = DockStyle.Fill
        pnlBase.AutoScroll = False
        With pnlSheet
            ' This case applies when pnlBase is more than 85 pixels wider than the grid. Worked
            ' example: DgvWidth 700, pnlBase 1000, sheet 600. The sheet grows to 740, the grid's
            ' Left is (740 - 700) \ 2 = 20, and the sheet's Left is (1000 - 740) \ 2 = 130.
            If pnlBase.Width > DgvWidth + 85 Then
                dgvKyokaGyoshuData.Width = DgvWidth     'DGV幅
                If .Width < DgvWidth + 40 Then      '２０mmの余白をとる
                    .Width = DgvWidth + 40
                End If
                DgvOsWidth = .Width - OrgPnlSheetWidth   'Base幅との差分幅
                dgvKyokaGyoshuData.Left = (.Width - DgvWidth) \ 2   'DGV左位置をセンタリング
                ' The form is only ever narrowed here, to the sheet width plus 60, and then
                ' centred on the primary screen's working area. It is never widened.
                If Me.Width > .Width + 60 Then
                    Me.Width = .Width + 60
                    Me.Left = (Screen.PrimaryScreen.WorkingArea.Width _
                               - Me.Width) \ 2
                End If
                .Left = (pnlBase.Width - .Width) \ 2    '用紙Panelセンタリング
            ElseIf pnlBase.Width > OrgPnlSheetWidth + 40 Then
                '必要幅を確保するのが一杯の場合、DGVの幅を広げる
                .Width = pnlBase.Width - 40
                ' This case applies when pnlBase is too narrow for the first case but still wider
                ' than the original sheet plus 40. The grid widens by as much as the sheet grew.
                ' Worked example: pnlBase 800, original sheet 600. The sheet becomes 760, the grid
                ' gains 160, and the sheet's Left is 20.
                DgvOsWidth = .Width - OrgPnlSheetWidth   'Base幅との差分幅
                dgvKyokaGyoshuData.Width = dgvKyokaGyoshuData.Width + DgvOsWidth    'DGV幅
                .Left = 20
            Else
                ' When pnlBase is narrower still, the sheet keeps its size and sits 10 pixels from
                ' the left edge, and the scrolling turned back on at the end lets the user reach
                ' the rest.
                .Left = 10
            End If
            ' The sheet is centred vertically only when pnlBase is more than 40 pixels taller than
            ' the sheet's original height; otherwise it is pinned 10 pixels from the top.
            If pnlBase.Height > OrgPnlSheetHeight + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2   '用紙Panelセンタリング
            Else
                .Top = 10
            End If
            ' When one side is pinned at 10 and the other sits at 20 or more, the other side moves
            ' 8 pixels closer. For example, Left 20 with Top 10 becomes Left 12.
            If .Left >= 20 And .Top = 10 Then
                .Left = .Left - 8
            End If
            If .Left = 10 And .Top >= 20 Then
                .Top = .Top - 8
            End If
            ' The shadow panel takes the sheet's final size and sits 10 pixels right of and below
            ' it, so it must be set after all the moves above.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        ' The title is centred within the sheet's width when it fits and is otherwise placed at
        ' Left 20. Its backing panel is the label's size, offset 5 pixels right and down.
        With lblTitle
            .Text = sDlgTitle
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        ' Scrolling is turned back on only after every position is fixed.
        pnlBase.AutoScroll = True
    End Sub


End Class

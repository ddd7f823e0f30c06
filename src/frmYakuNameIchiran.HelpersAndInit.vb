Partial Public Class frmYakuNameIchiran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One officer's record: a ShokuinDataRec plus the print flag, gender, registered domicile and
    ''' postal code that this list adds.
    ''' </summary>
    Private Structure YAKUIN_REC
        ''' <summary>
        ''' Holds the name, kana, birthday, post and address that the grid shows. The staff import
        ''' overwrites these fields on a matched or appended row.
        ''' </summary>
        Dim YakuRec As ShokuinDataRec
        ''' <summary>
        ''' The grid save writes 1 for a ticked print box and 2 for an unticked one. The staff
        ''' import always sets 1. The default 0 remains only on padding records.
        ''' </summary>
        Dim Print As Integer    '印刷するなら１
        ''' <summary>
        ''' The grid save keeps only 1 or 2 and stores anything else as 0. The staff import maps "男"
        ''' to 1 and "女" to 2 and otherwise leaves 0.
        ''' </summary>
        Dim Gender As Integer   '性別
        ''' <summary>
        ''' The staff import never writes this field, so a matched row keeps the domicile typed in
        ''' the grid.
        ''' </summary>
        Dim Honseki As String   '本籍地
        ''' <summary>
        ''' On import this is set only when the converted staff postal code is non-empty, so an
        ''' existing code survives an empty one.
        ''' </summary>
        Dim ZipCode As String   '郵便番号
    End Structure
    ''' <summary>
    ''' Returns the index of the last grid row in which any shown column holds a value, or -1 when
    ''' none does. Rows are checked down to index 0. If a cell conversion throws, the error is
    ''' passed on to the caller.
    ''' </summary>
    Private Function GetLastInputRow() As Integer
        Dim RowValidFlag As Boolean
        Dim LastRowNum As Integer
        Dim i, j As Integer
        Try
            ' This stays -1 when no row qualifies, including a grid with zero rows where the outer
            ' loop never runs. Callers add 1, so an empty grid gives start row 0.
            LastRowNum = -1
            ' Scanning from the bottom makes the first filled row the answer. RowValidFlag needs
            ' no reset because it is set only right before both loops exit.
            For i = Me.dgvYakuNameIchiranData.Rows.Count - 1 To 0 Step -1
                For j = 0 To Me.dgvYakuNameIchiranData.Columns.Count - 1
                    ' Columns are matched by name, so each grid column must be named with its
                    ' YakuNameIchiranColCode number as a string, "0" for colPrint up to "8" for
                    ' colZipCode. Columns not shown for an authority are never looked at.
                    Select Case Me.dgvYakuNameIchiranData.Columns(j).Name
                        Case CStr(YakuNameIchiranColCode.colPrint)
                            ' The cell is addressed through GetColNum with the column name rather
                            ' than through j, so the lookup depends only on the name matching.
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colPrint), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                ' A print box counts only when ticked, so an unticked box alone
                                ' leaves the row empty.
                                If CBool(Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colPrint), Me.dgvYakuNameIchiranData), i).Value) = True Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colName)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colName), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                ' Text columns count only when non-empty. A Nothing cell is
                                ' skipped before ToString is called, so it cannot throw.
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colName), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colKana)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colKana), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colKana), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colGender)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colGender), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                ' Gender counts only as 1 or 2, so a default 0 does not mark the
                                ' row as filled. A non-numeric value makes CInt throw, and the
                                ' error is passed on to the caller.
                                If CInt(Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colGender), Me.dgvYakuNameIchiranData), i).Value) = 1 Or _
                                CInt(Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colGender), Me.dgvYakuNameIchiranData), i).Value) = 2 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colBirth)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colBirth), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colBirth), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colYaku)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colYaku), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colYaku), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colJusho)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colJusho), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colJusho), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colHonseki)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colHonseki), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colHonseki), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                        Case CStr(YakuNameIchiranColCode.colZipCode)
                            If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colZipCode), Me.dgvYakuNameIchiranData), i).Value Is Nothing = False Then
                                If Me.dgvYakuNameIchiranData.Item(GetColNum(CStr(YakuNameIchiranColCode.colZipCode), Me.dgvYakuNameIchiranData), i).Value.ToString.Length > 0 Then
                                    RowValidFlag = True
                                    Exit For
                                End If
                            End If
                    End Select
                Next j
                ' The first row found from the bottom that has any qualifying cell ends the
                ' search. For example, with rows 0 to 4 where only row 2 has a name, the result is
                ' 2.
                If RowValidFlag = True Then
                    LastRowNum = i
                    Exit For
                End If
            Next i
            '值が入っていた最終行番号をかえす
            GetLastInputRow = LastRowNum
        Catch ex As Exception
            ' The error is rethrown unchanged. YakuinSansyo catches every exception and ends
            ' without importing anything.
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Fills the address cell at ColNum, RowNum from a postal code, with prefecture, city and town
    ''' joined without a separator.
    ''' </summary>
    Private Sub SetZipCodeToAddress(ByVal ZipCode As String, ByVal ColNum As Integer, ByVal RowNum As Integer)
        ' The three parts start empty, so a part that the lookup leaves unchanged adds nothing to
        ' the joined address.
        Dim PrefName As String = ""
        Dim CityName As String = ""
        Dim TownName As String = ""
        '郵便番号から住所を取得する
        ConvertZipCodeToAddress(ZipCode, PrefName, CityName, TownName)
        ' Len of Nothing is 0, so an empty cell gets filled, while an address already typed is
        ' never overwritten.
        If Len(Me.dgvYakuNameIchiranData.Item(ColNum, RowNum).Value) <= 0 Then
            ' For example, the parts "東京都", "千代田区" and "丸の内" are stored as "東京都千代田区丸の内".
            Me.dgvYakuNameIchiranData.Item(ColNum, RowNum).Value = PrefName & CityName & TownName
        End If
    End Sub

    '------------------------------------------------------------------------------------
    '   パラメータで渡したカラムコード配列(iColCode)を内部カラムコード配列にコピーする
    '------------------------------------------------------------------------------------
    Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        Dim i As Integer
        Try
            ' MaxColNum becomes the count of codes, which callers can use as the loop bound over
            ' ColCode.
            MaxColNum = count
            ' ReDim with upper bound MaxColNum allocates count + 1 elements, so the last element
            ' stays 0. With a count of 0 there is a single zero element and nothing is copied.
            ReDim ColCode(MaxColNum)        '確保する配列数を設定

            ' If iColCode has fewer than count elements, the copy stops at the exception and the
            ' empty Catch leaves ColCode partly filled.
            For i = 0 To MaxColNum - 1
                ColCode(i) = iColCode(i)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the menu icons from the shared image list by key. A key absent from the list gives
    ''' Nothing, and any exception is ignored so that form setup continues.
    ''' </summary>
    Private Sub InitMnu()

        Try
            With frmIcon.imglstMain256
                mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
                mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
                mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
                mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
                mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
                mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
                mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
                mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
                mnuEditInsertRow.Image = .Images("IDM_MNUINSROW")
                mnuEditAddRow.Image = .Images("IDM_MNUINSADDROW")
                mnuEditDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The toolbar buttons use the same image keys as the matching menu items, so each action shows
    ''' one icon in both places.
    ''' </summary>
    Private Sub InitTlb()

        Try
            With frmIcon.imglstMain256
                tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
                tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
                tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
                tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
                tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
                tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
                tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
                tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
                tlbBtnInsertRow.Image = .Images("IDM_MNUINSROW")
                tlbBtnAddRow.Image = .Images("IDM_MNUINSADDROW")
                tlbBtnDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The context menu receives only the edit and row icons, with the same keys as the main menu.
    ''' </summary>
    Private Sub InitContMnu()

        Try
            With frmIcon.imglstMain256
                contMnuCut.Image = .Images("IDM_MNUEDITCUT")
                contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
                contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
                contMnuDelete.Image = .Images("IDM_MNUEDITDEL")
                contMnuInsertRow.Image = .Images("IDM_MNUINSROW")
                contMnuAddRow.Image = .Images("IDM_MNUINSADDROW")
                contMnuDeleteRow.Image = .Images("IDM_MNUEDITDELROW")
            End With
        Catch ex As Exception

        End Try

    End Sub

    '-------------------------------------------------------------------------------
    '　シートパネルを初期化する（InitDgvYakuNameData で求めた DgvWidth に合わせる）
    '-------------------------------------------------------------------------------
    Private Sub InitPnlSheet()
        Dim PnlOldWidth As Integer
        Dim PnlOldHeight As Integer

        PnlOldWidth = pnlSheet.Width
        PnlOldHeight = pnlSheet.Height
        ' This records the panel height before any layout change here.
        MaxPnlSheetHeight = PnlOldHeight

        pnlBase.Dock = DockStyle.Fill
        ' pnlBase is docked and the form is maximized before pnlBase's width and height are read
        ' for centering below.
        Me.WindowState = FormWindowState.Maximized
        ' Scrolling stays off while the sheet is positioned and is turned back on at the end of
        ' this method.
        pnlBase.AutoScroll = False

        With pnlSheet
            'シートの幅を表の幅に合わせ、表を中央に
            dgvYakuNameIchiranData.Width = DgvWidth
            ' The sheet is widened to leave at least 20 pixels on each side of the grid. For
            ' example, with DgvWidth 800 and a sheet 700 wide, the width becomes 840 and the grid
            ' Left becomes (840 - 800) \ 2 = 20.
            If .Width < DgvWidth + 40 Then .Width = DgvWidth + 40
            dgvYakuNameIchiranData.Left = (.Width - DgvWidth) \ 2

            ' The sheet is centered only when pnlBase has more than 40 pixels to spare, and
            ' otherwise it is pinned at 10. For example, with pnlBase 1200 and the sheet 840, Left
            ' is (1200 - 840) \ 2 = 180.
            If pnlBase.Width > .Width + 40 Then
                .Left = (pnlBase.Width - .Width) \ 2
            Else
                .Left = 10
            End If
            If pnlBase.Height > .Height + 40 Then
                .Top = (pnlBase.Height - .Height) \ 2
            Else
                .Top = 10
            End If
            ' When one axis is centered and the other is pinned at 10, the centered axis moves 8
            ' pixels back toward the edge. For example, Left 180 with Top 10 becomes Left 172.
            If .Left >= 20 And .Top = 10 Then .Left = .Left - 8
            If .Left = 10 And .Top >= 20 Then .Top = .Top - 8

            ' This stores the final sheet position after all adjustments, including the 8 pixel
            ' nudge.
            StartSheetPositionX = .Left
            StartSheetPositionY = .Top

            ' The shadow panel matches the sheet size and sits 10 pixels right of and below it, so
            ' it shows only along the right and bottom edges.
            pnlShadow.Size = .Size
            pnlShadow.Left = .Left + 10
            pnlShadow.Top = .Top + 10
        End With

        With lblTitle
            .Text = sDlgTitle
            ' The title is centered inside the sheet when it fits, and otherwise starts 20 pixels
            ' in. Its Top is always 25.
            If pnlSheet.Width > .Width Then
                .Left = (pnlSheet.Width - .Width) \ 2
            Else
                .Left = 20
            End If
            .Top = 25
            ' The backing panel has the label's size and sits 5 pixels right of and below it.
            pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
        End With

        ' Scrolling is restored so a sheet larger than pnlBase can still be reached.
        pnlBase.AutoScroll = True
    End Sub
End Class

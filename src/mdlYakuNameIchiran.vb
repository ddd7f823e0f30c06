''' <summary>
''' Defines the officer-list columns as codes, chooses which codes appear and in what order for each
''' PrefCode, and opens frmYakuNameIchiran with that choice. MakeYakuNameIchiran builds the code
''' array and hands it, with its count, to the form through GetColCode before showing it modally.
''' GetYakuNameIchiranColName and GetYakuNameIchiranColWidth map a single code to header text and to
''' width, giving an empty string or 0 for codes they do not know. InitCboDoboku prepares a combo
''' box on its own, apart from that flow.
''' </summary>
Module mdlYakuNameIchiran
    ''' <summary>
    ''' Column identifiers are numbered 0 to 8 in declaration order. A layout is an array of these
    ''' values, and the order of entries in that array, not the order here, sets the column order.
    ''' </summary>
    Public Enum YakuNameIchiranColCode
        colPrint        '印刷
        colName         '氏名
        colKana         'フリガナ
        colGender       '性別
        colBirth        '生年月日
        colYaku         '役名
        colJusho        '住所
        colHonseki      '本籍地
        colZipCode      '郵便番号
    End Enum
    ''' <summary>
    ''' Widths per column, read only through GetYakuNameIchiranColWidth. Changing a value here
    ''' changes that column in every layout that uses it.
    ''' </summary>
    Public Enum YakuNameIchiranColCodeWidth
        colPrintWidth = 25      '印刷
        colNameWidth = 120      '氏名
        colKanaWidth = 120      'フリガナ
        colGenderWidth = 40     '性別
        colBirthWidth = 100      '生年月日
        colYakuWidth = 160     '役名
        colJushoWidth = 200    '住所
        colHonsekiWidth = 200   '本籍地
        colZipCodeWidth = 90    '郵便番号
    End Enum

    ''' <summary>
    ''' Opens the officer list dialog titled PaperName, with the columns chosen by PrefCode, and
    ''' disposes it after it closes. Codes without a column layout return without showing the
    ''' dialog. Any exception is shown to the user in a message box.
    ''' </summary>
    Public Sub MakeYakuNameIchiran(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)
        ' Column codes in display order, sized by ReDim in each Case that goes on to show the
        ' dialog.
        Dim ColCode() As Integer
        ' Count of filled entries in ColCode. Every Case that continues sets it, so the initial 8
        ' is always overwritten before use.
        Dim ColNum As Integer = 8
        Dim frmYakuNameIchiran As frmYakuNameIchiran
        Try
            '役名一覧表とは
            frmYakuNameIchiran = New frmYakuNameIchiran()
            With frmYakuNameIchiran
                ' PrefCode chooses both the column list and which panels of the form are visible.
                Select Case PrefCode
                    Case 11
                        ColNum = 5
                        ' ReDim ColCode(5) gives indices 0 to 5, six slots. Only 0 to 4 are
                        ' filled, so index 5 stays 0, the colPrint value, while ColNum 5 matches
                        ' the five filled entries.
                        ReDim ColCode(ColNum)
                        ColCode(0) = YakuNameIchiranColCode.colPrint
                        ColCode(1) = YakuNameIchiranColCode.colName
                        ColCode(2) = YakuNameIchiranColCode.colKana
                        ColCode(3) = YakuNameIchiranColCode.colGender
                        ColCode(4) = YakuNameIchiranColCode.colBirth
                        ' With the submission panel hidden, both buttons are moved up to its Top
                        ' so they take its vertical place.
                        .btnInputShinseisha.Top = .pnlSubmission.Top
                        .btnYakuinSansyo.Top = .pnlSubmission.Top
                        .pnlSubmission.Visible = False
                    ' Codes 12, 15 to 20 and any unlisted code have no layout and leave before any
                    ' value is passed to the form or it is shown.
                    Case 12
                        Exit Sub
                    ' Same five columns and button moves as code 11.
                    Case 13
                        ColNum = 5
                        ReDim ColCode(ColNum)
                        ColCode(0) = YakuNameIchiranColCode.colPrint
                        ColCode(1) = YakuNameIchiranColCode.colName
                        ColCode(2) = YakuNameIchiranColCode.colKana
                        ColCode(3) = YakuNameIchiranColCode.colGender
                        ColCode(4) = YakuNameIchiranColCode.colBirth
                        .btnInputShinseisha.Top = .pnlSubmission.Top
                        .btnYakuinSansyo.Top = .pnlSubmission.Top
                        .pnlSubmission.Visible = False
                    Case 14
                        ColNum = 5
                        ReDim ColCode(ColNum)
                        ColCode(0) = YakuNameIchiranColCode.colPrint
                        ColCode(1) = YakuNameIchiranColCode.colName
                        ColCode(2) = YakuNameIchiranColCode.colKana
                        ColCode(3) = YakuNameIchiranColCode.colGender
                        ColCode(4) = YakuNameIchiranColCode.colBirth
                        '申請書を作成した日付は印刷されないので
                        'ラジオボタンは非表示にする。
                        .btnInputShinseisha.Top = .pnlSubmission.Top
                        .btnYakuinSansyo.Top = .pnlSubmission.Top
                        .pnlSubmission.Visible = False
                    Case 15
                        Exit Sub
                    Case 16
                        Exit Sub
                    Case 17
                        Exit Sub
                    Case 18
                        Exit Sub
                    Case 19
                        Exit Sub
                    Case 20
                        Exit Sub
                    Case 21
                        ' Eight of nine slots are filled (indices 0 to 7). The title column comes
                        ' straight after the print column, and the zip code precedes the address.
                        ColNum = 8
                        ReDim ColCode(ColNum)
                        ColCode(0) = YakuNameIchiranColCode.colPrint
                        ColCode(1) = YakuNameIchiranColCode.colYaku
                        ColCode(2) = YakuNameIchiranColCode.colName
                        ColCode(3) = YakuNameIchiranColCode.colKana
                        ColCode(4) = YakuNameIchiranColCode.colGender
                        ColCode(5) = YakuNameIchiranColCode.colBirth
                        ColCode(6) = YakuNameIchiranColCode.colZipCode
                        ColCode(7) = YakuNameIchiranColCode.colJusho
                        '申請書を作成した日付は印刷されないので
                        'ラジオボタンは非表示にする。
                        .pnlSubmission.Visible = False
                        ' The Kubun panel takes the hidden submission panel's horizontal position,
                        ' and the submit-date label and text box and the print-date combo and
                        ' label are made visible.
                        .pnlKubun.Visible = True
                        .pnlKubun.Left = .pnlSubmission.Left
                        .lblSubmitDate.Visible = True
                        .txtSubmitDate.Visible = True
                        .cboPrtShinseiDate.Visible = True
                        .lblPrtShinseiDate.Visible = True
                    Case 22
                        ' Seven columns, with the title after birth date and Honseki instead of an
                        ' address. No panels or buttons are changed for this code.
                        ColNum = 7
                        ReDim ColCode(ColNum)
                        ColCode(0) = YakuNameIchiranColCode.colPrint
                        ColCode(1) = YakuNameIchiranColCode.colName
                        ColCode(2) = YakuNameIchiranColCode.colKana
                        ColCode(3) = YakuNameIchiranColCode.colGender
                        ColCode(4) = YakuNameIchiranColCode.colBirth
                        ColCode(5) = YakuNameIchiranColCode.colYaku
                        ColCode(6) = YakuNameIchiranColCode.colHonseki
                    Case Else
                        Exit Sub
                End Select
            End With
            ' Reached only for codes 11, 13, 14, 21 and 22, each of which has filled ColCode and
            ' set ColNum.
            With frmYakuNameIchiran
                .Text = PaperName
                .SetCustID = CustID
                .SetPrefCode = PrefCode
                ' The columns, customer and PrefCode are all set before ShowDialog, so they are in
                ' place before the form is displayed.
                .GetColCode(ColCode, ColNum)
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog is modal: execution waits here until the user closes the form, and
                ' only then is it disposed.
                .ShowDialog()
                If frmYakuNameIchiran Is Nothing = False Then
                    .Dispose()
                End If
            End With
        Catch ex As Exception
            ' PaperName doubles as the message box caption, so an error carries the same title the
            ' dialog would have had.
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the header text for a column code. PrefCode matters only for colJusho, where code 22
    ''' gets 現住所 and every other code gets 住所. An unknown code gives an empty string, and so does
    ''' any exception.
    ''' </summary>
    Public Function GetYakuNameIchiranColName(ByVal ColCode As Integer, ByVal PrefCode As Long) As String
        Dim ColName As String = ""
        Try
            Select Case ColCode
                Case YakuNameIchiranColCode.colPrint
                    ColName = "印刷"
                Case YakuNameIchiranColCode.colName
                    ColName = "氏名"
                Case YakuNameIchiranColCode.colKana
                    ColName = "フリガナ"
                Case YakuNameIchiranColCode.colGender
                    ColName = "性別"
                Case YakuNameIchiranColCode.colBirth
                    ColName = "生年月日"
                Case YakuNameIchiranColCode.colYaku
                    ColName = "役職名"
                Case YakuNameIchiranColCode.colJusho
                    If PrefCode = 22 Then
                        ColName = "現住所"
                    Else
                        ColName = "住所"
                    End If
                Case YakuNameIchiranColCode.colHonseki
                    ColName = "本籍地"
                Case YakuNameIchiranColCode.colZipCode
                    ColName = "郵便番号"
            End Select
            '戻り値
            GetYakuNameIchiranColName = ColName
        Catch ex As Exception
            GetYakuNameIchiranColName = ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the width for a column code, for example colYaku (5) gives 160. A code outside the
    ''' enum, or an exception, gives 0.
    ''' </summary>
    Public Function GetYakuNameIchiranColWidth(ByVal ColCode As Integer) As Integer
        Dim ColWidth As Integer = 0
        Try
            Select Case ColCode
                Case YakuNameIchiranColCode.colPrint
                    ColWidth = YakuNameIchiranColCodeWidth.colPrintWidth
                Case YakuNameIchiranColCode.colName
                    ColWidth = YakuNameIchiranColCodeWidth.colNameWidth
                Case YakuNameIchiranColCode.colKana
                    ColWidth = YakuNameIchiranColCodeWidth.colKanaWidth
                Case YakuNameIchiranColCode.colGender
                    ColWidth = YakuNameIchiranColCodeWidth.colGenderWidth
                Case YakuNameIchiranColCode.colBirth
                    ColWidth = YakuNameIchiranColCodeWidth.colBirthWidth
                Case YakuNameIchiranColCode.colYaku
                    ColWidth = YakuNameIchiranColCodeWidth.colYakuWidth
                Case YakuNameIchiranColCode.colJusho
                    ColWidth = YakuNameIchiranColCodeWidth.colJushoWidth
                Case YakuNameIchiranColCode.colHonseki
                    ColWidth = YakuNameIchiranColCodeWidth.colHonsekiWidth
                Case YakuNameIchiranColCode.colZipCode
                    ColWidth = YakuNameIchiranColCodeWidth.colZipCodeWidth
            End Select
            '戻り値
            GetYakuNameIchiranColWidth = ColWidth
        Catch ex As Exception
            GetYakuNameIchiranColWidth = 0
        End Try
    End Function
    ''' <summary>
    ''' 土木事務所コンボボックスの初期化（frmYakuNameIchiran, frmCheckListSizuoka 共通）。
    ''' 事務所名は入力する。先頭の空白項目は切り取り・削除で SelectedIndex = 0 にするためのもの。
    ''' </summary>
    Public Sub InitCboDoboku(ByVal cbo As ComboBox)
        ' DropDown style lets the user type an office name as well as pick one. Clearing first
        ' means repeated calls leave exactly one blank item. Any exception is ignored, leaving the
        ' combo box in whatever state it reached.
        Try
            cbo.DropDownStyle = ComboBoxStyle.DropDown
            cbo.Items.Clear()
            cbo.Items.Add("")
        Catch ex As Exception
        End Try
    End Sub
End Module

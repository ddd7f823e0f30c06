''' <summary>
''' Supplies the officer list dialog with its four columns. MakeShokaiIchiran builds an array of
''' column codes, hands it to the form along with a customer ID and title, and shows the form
''' modally. The two lookup functions turn each column code into its header text and pixel width.
''' The code enum is both the array index and the stored value, so each column's position equals its
''' code. Any code outside 0 to 3 yields an empty header and a width of 0.
''' </summary>
Module mdlShokaiIchiran
    Public Enum ShokaiIchiranColWidth
        ColNameWidth = 190      '役員の名前幅
        ColKanaWidth = 190      'フリガナ幅
        ColBirthDayWidth = 170  '生年月日幅
        ColSeibetuWidth = 50    '性別幅
    End Enum
    Public Enum ShokaiIchiranColCode
        ColName = 0             '役員の名前
        ColKana = 1             'フリガナ
        ColBirthDay = 2         '生年月日
        ColSeibetu = 3          '性別
    End Enum
    ''' <summary>
    ''' Shows the officer list as a modal dialog and returns when it closes; errors are shown in a
    ''' message box.
    ''' </summary>
    Public Sub MakeShokaiIchiran(ByVal CustID As Long, ByVal PaperName As String)

        Dim aryColCode() As Integer
        Dim intColID As Integer
        Dim objShokaiIchiran As frmShokaiIchiran

        Try

            '初期化
            objShokaiIchiran = New frmShokaiIchiran

            '列項目の設定
            intColID = 4
            ' ReDim takes an upper bound, so this makes five elements, 0 to 4; only 0 to 3 are set
            ' below and element 4 keeps its default of 0.
            ReDim aryColCode(intColID)

            '役員等の氏名
            aryColCode(ShokaiIchiranColCode.ColName) = ShokaiIchiranColCode.ColName
            'フリガナ
            aryColCode(ShokaiIchiranColCode.ColKana) = ShokaiIchiranColCode.ColKana
            '生年月日
            aryColCode(ShokaiIchiranColCode.ColBirthDay) = ShokaiIchiranColCode.ColBirthDay
            '性別
            aryColCode(ShokaiIchiranColCode.ColSeibetu) = ShokaiIchiranColCode.ColSeibetu

            With objShokaiIchiran
                .Text = PaperName
                .SetCustID = CustID
                .SetPrefCode = 10
                .GetColCode(aryColCode, intColID)
                .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                ' ShowDialog blocks until the form closes; a modally shown form is hidden, not
                ' disposed, on close, so the Dispose below releases it.
                .ShowDialog()
                If Not objShokaiIchiran Is Nothing Then
                    .Dispose()
                End If
            End With

        Catch ex As Exception
            ' Any exception while building or showing the form is reported with the paper name as
            ' caption and then swallowed, so the caller never sees it.
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' 各行列名を取得します
    ''' </summary>
    ''' <param name="ColCode">列コード</param>
    Public Function GetShokaiIchiranColName(ByVal ColCode As Integer) As String
        Dim ReturnStr As String
        Dim strColName As String

        ReturnStr = ""
        strColName = ""
        Try
            ' ColCode 2 matches ColBirthDay and gives "生年月日"; a code matching no Case leaves
            ' strColName empty, so the caller gets "" rather than an error.
            Select Case ColCode
                Case ShokaiIchiranColCode.ColName      '役員の名前
                    strColName = "役員等の氏名"
                Case ShokaiIchiranColCode.ColKana      'フリガナ
                    strColName = "フリガナ"
                Case ShokaiIchiranColCode.ColBirthDay  '生年月日
                    strColName = "生年月日"
                Case ShokaiIchiranColCode.ColSeibetu   '性別
                    strColName = "性別"
            End Select
            ReturnStr = strColName
        Catch ex As Exception
            ReturnStr = ""
        End Try
        Return ReturnStr
    End Function

    ''' <summary>
    ''' 列コード毎の列幅を取得します
    ''' </summary>
    ''' <param name="ColCode">列コード</param>
    Public Function GetShokaiIchiranColWidth(ByVal ColCode As Integer) As Integer
        Dim ReturnInt As Integer
        Dim intColWidth As Integer

        ReturnInt = 0
        intColWidth = 0
        Try
            ' Width uses the same code mapping, e.g. ColCode 3 picks ColSeibetuWidth, 50; an
            ' unmatched code keeps intColWidth at 0.
            Select Case ColCode
                Case ShokaiIchiranColCode.ColName      '役員の名前
                    intColWidth = ShokaiIchiranColWidth.ColNameWidth
                Case ShokaiIchiranColCode.ColKana      'フリガナ
                    intColWidth = ShokaiIchiranColWidth.ColKanaWidth
                Case ShokaiIchiranColCode.ColBirthDay  '生年月日
                    intColWidth = ShokaiIchiranColWidth.ColBirthDayWidth
                Case ShokaiIchiranColCode.ColSeibetu   '性別
                    intColWidth = ShokaiIchiranColWidth.ColSeibetuWidth
            End Select

            ReturnInt = intColWidth
        Catch ex As Exception
            ReturnInt = 0
        End Try
        Return ReturnInt
    End Function
End Module

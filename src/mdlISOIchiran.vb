' Defines the column codes and widths of the certification list and opens its editing form,
' configured for one prefecture code. MakeISOIchiran picks the column set and hides the unneeded
' header controls for prefecture codes 105 and 21. It then hands the customer, the prefecture and
' the column codes to frmISOIchiran, lets SetTargetTable pick the table from the ISO type, and
' shows the form modally. GetISOIchiranColName and GetISOIchiranColWidth map a column code to its
' header text and width, and return an empty string or 0 for codes they don't list.
Option Strict Off
Option Explicit On

Module mdlISOIchiran
#Region " 定数定義 "

    ''' <summary>
    ''' The values jump from 4 to 7, so 5 and 6 are not column codes. The implicit values are
    ''' ColISOOffice = 2, ColNinsho = 3, ColNinshoNo = 4, ColValidEnd = 8 and ColKikanName = 9.
    ''' </summary>
    Public Enum ISOIchiranColCode As Integer
        ColNo = 0                   'No
        ColConstOffice = 1          '建設業法上営業所名
        ColISOOffice                '認証を受ける営業所名
        ColNinsho                   '認証範囲
        ColNinshoNo                 '認証番号
        ColValidStart = 7           '有効期間(開始)
        ColValidEnd                 '有効期間(終了)
        ColKikanName                '認証機関名
    End Enum

    ''' <summary>
    ''' These widths are read only through GetISOIchiranColWidth; the end-date entry is named
    ''' CoValidEndWidth.
    ''' </summary>
    Public Enum ISOIchiranColWidth As Integer
        ColNoWidth = 60                 'No
        ColConstOfficeWidth = 150       '建設業法上営業所名
        ColISOOfficeWidth = 150         '認証を受ける営業所名
        ColNinshoWidth = 200            '認証範囲
        ColNinshoNoWidth = 130          '認証番号
        ColValidStartWidth = 95         '有効期間(開始)
        CoValidEndWidth = 95            '有効期間(終了)
        ColKikanNameWidth = 150         '認証機関名
    End Enum

    Public Const ISO9001 As Integer = 1
    Public Const ISO14001 As Integer = 2

#End Region

#Region "公開メソッド"

    '会社一覧表を生成する関数
    'CustID    = 顧客ID
    'PrefCode  = 県コード
    'PaperName = 書面名称
    'ISOType   = ISO種別
    Public Sub MakeISOIchiran(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String, ByVal ISOType As Integer)

        Try

            Dim frmISOIchiran As frmISOIchiran
            Dim colCount As Integer
            Dim colCode() As Integer

            '会社一覧表作成フォーム
            frmISOIchiran = New frmISOIchiran

            ' Any prefecture code other than 105 and 21 disposes the form and returns without
            ' showing anything.
            Select Case PrefCode
                Case 105                                      '栃木

                    '一覧表のカラムコードを求める
                    colCount = 8
                    ' ReDim takes an upper bound, so colCode gets colCount + 1 elements. The last
                    ' one, index 8 here, stays 0, and colCount is passed alongside the array.
                    ReDim colCode(colCount)
                    colCode(0) = ISOIchiranColCode.ColNo
                    colCode(1) = ISOIchiranColCode.ColConstOffice
                    colCode(2) = ISOIchiranColCode.ColISOOffice
                    colCode(3) = ISOIchiranColCode.ColNinsho
                    ' For code 105 the certifier name column sits fifth, ahead of the
                    ' certification number and the two validity dates.
                    colCode(4) = ISOIchiranColCode.ColKikanName
                    colCode(5) = ISOIchiranColCode.ColNinshoNo
                    colCode(6) = ISOIchiranColCode.ColValidStart
                    colCode(7) = ISOIchiranColCode.ColValidEnd

                    'フォームコンポーネントのサイズ・位置調整
                    With frmISOIchiran
                        ' These controls are hidden and the review date moves into the positions
                        ' of lblMinCode and cboMinCode. The grid starts 20 below cboMinCode's
                        ' bottom, and the panel ends 25 below the grid.
                        .lblMinCode.Visible = False
                        .cboMinCode.Visible = False
                        .pnlPermit.Visible = False
                        .lblPmtNo.Visible = False
                        .txtPmtNo.Visible = False
                        .lblAddress.Visible = False
                        .txtAddress.Visible = False

                        .lblReviewDate.Top = .lblMinCode.Top
                        .txtReviewDate.Top = .cboMinCode.Top
                        .dgvISOIchiranData.Top = .cboMinCode.Bottom + 20
                        .pnlSheet.Height = .dgvISOIchiranData.Bottom + 25
                    End With

                Case 21      '岐阜

                    '一覧表のカラムコードを求める
                    colCount = 7
                    ' Code 21 uses the same order without the certifier name column, giving seven
                    ' codes with index 7 left at 0.
                    ReDim colCode(colCount)
                    colCode(0) = ISOIchiranColCode.ColNo
                    colCode(1) = ISOIchiranColCode.ColConstOffice
                    colCode(2) = ISOIchiranColCode.ColISOOffice
                    colCode(3) = ISOIchiranColCode.ColNinsho
                    colCode(4) = ISOIchiranColCode.ColNinshoNo
                    colCode(5) = ISOIchiranColCode.ColValidStart
                    colCode(6) = ISOIchiranColCode.ColValidEnd

                    'フォームコンポーネントのサイズ・位置調整
                    With frmISOIchiran
                        .lblMinCode.Visible = False
                        .cboMinCode.Visible = False
                        .pnlPermit.Visible = False
                        .lblPmtNo.Visible = False
                        .txtPmtNo.Visible = False
                        .lblAddress.Visible = False
                        .txtAddress.Visible = False

                        .lblReviewDate.Top = .lblMinCode.Top
                        .txtReviewDate.Top = .cboMinCode.Top
                        .dgvISOIchiranData.Top = .cboMinCode.Bottom + 20
                        .pnlSheet.Height = .dgvISOIchiranData.Bottom + 25
                    End With

                Case Else

                    frmISOIchiran.Dispose()
                    Exit Sub

            End Select


            With frmISOIchiran

                .Text = PaperName

                .SetCustID = CustID
                .SetPrefCode = PrefCode
                .GetColCode(colCode, colCount)

                'テーブル名の設定
                If Not .SetTargetTable(ISOType) Then
                    ' If SetTargetTable returns False, the form is disposed without ever being
                    ' shown.
                    If frmISOIchiran IsNot Nothing Then .Dispose()

                    Exit Sub
                End If

                .StartPosition = FormStartPosition.CenterScreen

                ' ShowDialog blocks until the form closes, and a form shown this way is not
                ' disposed when it closes, hence the Dispose call below.
                .ShowDialog()

            End With

            'フォームの開放
            If frmISOIchiran IsNot Nothing Then Call frmISOIchiran.Dispose()

        Catch ex As Exception
        End Try

    End Sub

    '会社一覧表の列名称を返す関数
    'パラメータ:ColCode   = 列インデックス
    'パラメータ:PrefCode  = 県コード
    Public Function GetISOIchiranColName(ByVal ColCode As Integer, ByVal PrefCode As Long) As String

        Dim rtn As String

        Try

            rtn = ""

            ' Multi-line headers embed vbCrLf between their parts. A code not listed here falls
            ' through and returns an empty string.
            Select Case ColCode
                Case ISOIchiranColCode.ColNo
                    rtn = "No."

                Case ISOIchiranColCode.ColConstOffice
                    rtn = "建設業法上の" & vbCrLf & "営業所名"

                Case ISOIchiranColCode.ColISOOffice
                    rtn = "ISOの認証を受けて" & vbCrLf & "いる営業所名"

                Case ISOIchiranColCode.ColNinsho
                    rtn = "認証範囲"

                Case ISOIchiranColCode.ColNinshoNo
                    rtn = "対応する確認" & vbCrLf & "資料の登録証の" & vbCrLf & "登録（認証）番号"

                Case ISOIchiranColCode.ColValidStart
                    rtn = "有効期間" & vbCrLf & "（自）"

                Case ISOIchiranColCode.ColValidEnd
                    rtn = "有効期間" & vbCrLf & "（至）"

                Case ISOIchiranColCode.ColKikanName
                    rtn = "認証機関名"

            End Select

            Return rtn

        Catch ex As Exception
            Return ""
        End Try

    End Function

    '会社一覧表の列幅を返す関数
    'パラメータ:ColCode   = 列インデックス
    'パラメータ:PrefCode  = 県コード
    Public Function GetISOIchiranColWidth(ByVal ColCode As Integer, ByVal PrefCode As Long) As Integer

        Dim rtn As Integer

        Try

            rtn = 0

            ' Example: ColCode 8 (ColValidEnd) returns 95, while 5, 6 or any other unlisted code
            ' returns 0.
            Select Case ColCode
                Case ISOIchiranColCode.ColNo
                    rtn = ISOIchiranColWidth.ColNoWidth

                Case ISOIchiranColCode.ColConstOffice
                    rtn = ISOIchiranColWidth.ColConstOfficeWidth

                Case ISOIchiranColCode.ColISOOffice
                    rtn = ISOIchiranColWidth.ColISOOfficeWidth

                Case ISOIchiranColCode.ColNinsho
                    rtn = ISOIchiranColWidth.ColNinshoWidth

                Case ISOIchiranColCode.ColNinshoNo
                    rtn = ISOIchiranColWidth.ColNinshoNoWidth

                Case ISOIchiranColCode.ColValidStart
                    rtn = ISOIchiranColWidth.ColValidStartWidth

                Case ISOIchiranColCode.ColValidEnd
                    rtn = ISOIchiranColWidth.CoValidEndWidth

                Case ISOIchiranColCode.ColKikanName
                    rtn = ISOIchiranColWidth.ColKikanNameWidth

            End Select

            Return rtn

        Catch ex As Exception
            Return 0
        End Try

    End Function

#End Region
End Module

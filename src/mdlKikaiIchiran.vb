Option Strict Off
Option Explicit On

Module mdlKikaiIchiran
#Region " 定数定義 "

    ''' <summary>
    ''' ISOの取得状況（frmKikaiIchiranISO で入力し、frmKikaiIchiran が t99_KIKAIICHIRAN_MAIN に保存する）。
    ''' 日付の Nothing（Date.MinValue）は未入力を表す。
    ''' </summary>
    Public Structure KikaiIchiranISORec
        Public sISO9001_Ninsho As String        '認証機関（認証範囲）
        Public sISO9001_Office As String        '関連事業所
        Public sISO9001_ConstOffice As String   '建設業法上の営業所
        Public sISO9001_Gyoshu As String        '認証を受けた業種
        Public dISO9001_ValidStart As Date      '有効期間開始
        Public dISO9001_ValidEnd As Date        '有効期間終了
        Public sISO14001_Ninsho As String
        Public sISO14001_Office As String
        Public sISO14001_ConstOffice As String
        Public sISO14001_Gyoshu As String
        Public dISO14001_ValidStart As Date
        Public dISO14001_ValidEnd As Date
    End Structure

    Public gKikaiIchiranISORec As KikaiIchiranISORec

#End Region

#Region "公開メソッド"

    '建設機械の保有状況一覧表を生成する関数
    'CustID    = 顧客ID
    'PrefCode  = 県コード
    'PaperName = 書面名称
    Public Sub MakeKikaiIchiran(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)

        Try

            Dim frmKikaiIchiran As frmKikaiIchiran
            Dim colCount As Integer
            Dim colCode() As Integer
            ' 写真・日付の無い日のフラグ（非表示）は全ての県で行と一緒に持ち回る
            Dim colHidden() As Integer = {35, 36, 37, 38, 39, 40, 41, 42}

            '一覧表作成フォーム
            frmKikaiIchiran = New frmKikaiIchiran

            '一覧表のカラムコードを求める（各県の処理が参照する列）
            Select Case PrefCode
                Case 1, 20                  '種別・規格
                    colCode = New Integer() {0, 1, 2, 3, 4, 20, 5, 6, 7, 8, 9, 16}
                Case 5                      '種別・規格、最大積載量・車両総重量、新車
                    colCode = New Integer() {0, 1, 2, 3, 4, 20, 45, 46, 5, 6, 7, 8, 49, 9}
                Case 9                      '特定自主検査機種、リース会社、誓約
                    colCode = New Integer() {0, 1, 17, 2, 3, 4, 5, 6, 7, 8, 18, 34, 9, 16}
                Case 11, 13, 39             '誓約
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 34, 9, 16}
                Case 16                     '種別・規格、誓約
                    colCode = New Integer() {0, 1, 2, 3, 4, 20, 5, 6, 7, 8, 34, 9}
                Case 12                     'リース会社・申出書、有効期限、新規記載
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 18, 19, 9, 14, 48, 16}
                Case 19                     'リース会社・申出書
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 18, 19, 9, 16}
                Case 38, 103, 108           'リース会社・申出書、前年度自主検査
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 18, 19, 9, 44, 16}
                Case 15                     '検査年月日・有効期限
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 14, 9, 50, 51, 16, 52}
                Case 18, 25                 '自動更新
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 9, 16}
                Case 24                     '点検対象
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 29, 9, 16}
                Case 26                     '自動更新、前年度自主検査
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 9, 44, 16}
                Case 27, 30                 '自動更新、誓約
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 10, 34, 9, 16}
                Case 28                     '機械の種類による規格、自家・営業
                    colCode = New Integer() {0, 1, 2, 3, 4, 11, 12, 13, 45, 46, 47, 55, 5, 6, 7, 8, 10, 34, 9, 16}
                Case 29                     '規格（チェック）、自動更新
                    colCode = New Integer() {0, 1, 2, 3, 4, 21, 5, 6, 7, 8, 10, 9, 16}
                Case 33                     '機械の種類による規格、新車
                    colCode = New Integer() {0, 1, 2, 3, 4, 12, 13, 45, 46, 47, 54, 5, 6, 7, 8, 10, 49, 9, 51, 16}
                Case 35                     '機械の種類による規格
                    colCode = New Integer() {0, 1, 2, 3, 4, 12, 13, 45, 46, 47, 5, 6, 7, 8, 9, 16}
                Case 36                     '誓約、自主検査
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 34, 15, 9, 16}
                Case 106                    '自主検査、建設機械の区分・損料コード番号
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 15, 24, 25, 9, 16}
                Case 1 To 46, 101 To 109
                    colCode = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 16}
                Case Else
                    Exit Sub
            End Select
            colCount = colCode.Length + colHidden.Length
            ReDim Preserve colCode(colCount)
            colHidden.CopyTo(colCode, colCount - colHidden.Length)

            'フォームコンポーネントの表示・位置調整
            With frmKikaiIchiran
                '建設機械の写真
                Select Case PrefCode
                    Case 106, 26, 27, 33, 36
                        .btnMakeKikaiShashin.Visible = True
                End Select
                .btnMakeKikaiShashin1.Visible = (PrefCode = 33)

                '誓約事項（リース期間が審査基準日から1年7か月に満たない建設機械）
                Select Case PrefCode
                    Case 13, 16, 27, 28, 30, 39
                        .lblPromiseInfo.Visible = True
                    Case 11
                        .chkPromise.Visible = True
                        .txtPromiseDate.Visible = False
                    Case 36
                    Case Else
                        .pnlPromise.Visible = False
                End Select

                'ISOの取得状況
                Select Case PrefCode
                    Case 109, 40, 41, 43, 45
                    Case Else
                        .btnInputISOData.Visible = False
                End Select

                '建設機械の区分・損料コード番号
                .pnlSonryoCode.Visible = (PrefCode = 106)

                'リース契約に関する申出書・誓約書
                Select Case PrefCode
                    Case 103, 108, 12, 38, 19
                        .lblChibaLease.Visible = True
                        .btnPreviewMoshidesyo.Visible = True
                        .btnPreviewSeiyakusyo.Visible = True
                        .btnPreviewSeiyakusyo.SetBounds(.btnPreviewMoshidesyo.Left - .btnPreviewSeiyakusyo.Width - 10, .btnPreviewMoshidesyo.Top, .btnPreviewSeiyakusyo.Width, .btnPreviewMoshidesyo.Height)
                        .lblChibaLease.Left = .btnPreviewSeiyakusyo.Left - .lblChibaLease.Width - 10
                End Select

                '年月・年のみの日付入力の説明、機械の種類の入力の説明は表の上に置く
                Select Case PrefCode
                    Case 12, 10, 15
                        .lblDateInfo.Visible = True
                        .dgvKikaiIchiranData.Top = .lblDateInfo.Bottom + 5
                    Case 8
                        .lblIbarakiMachineType.Visible = True
                        .dgvKikaiIchiranData.Top = .lblIbarakiMachineType.Bottom + 5
                End Select

                '申請日
                If PrefCode = 21 Then
                    .lblSubmitDate.Visible = True
                    .txtSubmitDate.Visible = True
                    .lblPrtShinseiDate.Visible = True
                    .cboPrtShinseiDate.Visible = True
                End If

                .Text = PaperName

                .SetCustID = CustID
                .SetPrefCode = PrefCode
                .GetColCode(colCode, colCount)

                .StartPosition = FormStartPosition.CenterScreen

                .ShowDialog()

            End With

            'フォームの開放
            If frmKikaiIchiran IsNot Nothing Then Call frmKikaiIchiran.Dispose()

        Catch ex As Exception
        End Try

    End Sub

    '建設機械の保有状況一覧表の列名称を返す関数
    'パラメータ:ColCode   = 列コード
    'パラメータ:PrefCode  = 県コード
    Public Function GetKikaiIchiranColName(ByVal ColCode As Integer, ByVal PrefCode As Long) As String

        Dim rtn As String = ""

        Try
            Select Case ColCode
                Case 0 : rtn = "No."
                Case 1 : rtn = "建設機械の" & vbCrLf & "種類"
                Case 2 : rtn = "メーカー名"
                Case 3 : rtn = "型式"
                Case 4
                    If PrefCode = 33 Then
                        rtn = "製造番号"
                    Else
                        rtn = "車体番号・" & vbCrLf & "製造番号"
                    End If
                Case 5 : rtn = "所有・" & vbCrLf & "リースの別"
                Case 6 : rtn = "取得年月日"
                Case 7 : rtn = "リース期間" & vbCrLf & "（開始）"
                Case 8 : rtn = "リース期間" & vbCrLf & "（満了）"
                Case 9
                    Select Case PrefCode
                        Case 40, 43, 11, 33, 15, 45, 36
                            rtn = "検査の" & vbCrLf & "有効期間"
                        Case Else
                            rtn = "特定自主検査" & vbCrLf & "実施年月日"
                    End Select
                Case 10 : rtn = "自動更新"
                Case 11 : rtn = "アタッチメント"
                Case 12 : rtn = "重量(t)"
                Case 13 : rtn = "バケット" & vbCrLf & "容量(m3)"
                Case 14
                    If PrefCode = 15 Then
                        rtn = "リース期間" & vbCrLf & "（満了）"
                    Else
                        rtn = "有効期限"
                    End If
                Case 15 : rtn = "自主検査"
                Case 16 : rtn = "備考"
                Case 17 : rtn = "特定自主検査" & vbCrLf & "機種"
                Case 18 : rtn = "リース会社名"
                Case 19 : rtn = "申出書"
                Case 20 : rtn = "種別・規格"
                Case 21 : rtn = "規格"
                Case 22 : rtn = "定格荷重等"
                Case 23 : rtn = "能力"
                Case 24 : rtn = "建設機械の区分"
                Case 25 : rtn = "損料コード番号"
                Case 26 : rtn = "排出ガス" & vbCrLf & "対策"
                Case 27 : rtn = "機械名"
                Case 28 : rtn = "自主検査番号"
                Case 29 : rtn = "点検対象"
                Case 30 : rtn = "オンロード・" & vbCrLf & "オフロード"
                Case 31 : rtn = "使用者名"
                Case 32 : rtn = "点検業者名"
                Case 33 : rtn = "点検記録"
                Case 34 : rtn = "誓約"
                Case 35 : rtn = "撮影年月日"
                Case 36 : rtn = "車両番号等"
                Case 37 : rtn = "写真を" & vbCrLf & "提出する"
                Case 43 : rtn = "リースについて"
                Case 44 : rtn = "前年度" & vbCrLf & "自主検査"
                Case 45 : rtn = "最大積載量"
                Case 46 : rtn = "車両総重量"
                Case 47 : rtn = "定格荷重"
                Case 48 : rtn = "新規記載"
                Case 49 : rtn = "新車"
                Case 50 : rtn = "検査年月日"
                Case 51 : rtn = "検査有効期限"
                Case 54 : rtn = "表示番号"
                Case 55 : rtn = "自家用・" & vbCrLf & "営業用"
            End Select

            Return rtn

        Catch ex As Exception
            Return ""
        End Try

    End Function

    '建設機械の保有状況一覧表の列幅を返す関数
    'パラメータ:ColCode   = 列コード
    'パラメータ:PrefCode  = 県コード
    Public Function GetKikaiIchiranColWidth(ByVal ColCode As Integer, ByVal PrefCode As Long) As Integer

        Dim rtn As Integer = 0

        Try
            Select Case ColCode
                Case 0 : rtn = 40
                Case 1, 24 : rtn = 140
                Case 2, 16, 18, 20, 27, 31, 32, 43 : rtn = 130
                Case 3, 4, 11, 17, 21, 22, 23, 28, 36, 54 : rtn = 100
                Case 5, 26, 30, 55 : rtn = 90
                Case 6, 7, 8, 14, 35, 50, 51 : rtn = 95
                Case 9
                    Select Case PrefCode
                        Case 40, 43, 11, 33, 15, 45, 36
                            rtn = 130
                        Case Else
                            rtn = 95
                    End Select
                Case 10, 15, 19, 33 : rtn = 70
                Case 12, 13, 45, 46, 47 : rtn = 80
                Case 25 : rtn = 50
                Case 29, 34, 37, 44, 48, 49 : rtn = 50
                Case 38, 39, 40, 41, 42, 52, 53 : rtn = 20
            End Select

            Return rtn

        Catch ex As Exception
            Return 0
        End Try

    End Function

#End Region
End Module

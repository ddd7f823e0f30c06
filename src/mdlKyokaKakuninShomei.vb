''' <summary>
''' Describes the 34 columns of the dgvKyokaGyoshuData grid and builds the frmKyokaKakuninShomei
''' dialog around it. KyokaGyoshuColCode gives each column its position, KyokaGyoshuColWidth its
''' pixel width, and GetKyokaGyoshuColName and GetKyokaGyoshuColWidth turn a code into heading text
''' or width through parallel Select Case blocks. MakeKyokaKakuninShomei fills a code table, moves
''' and hides controls according to PrefCode, hands CustID, PrefCode and the table to the form, then
''' shows it modally and disposes it. Adding a column means changing both enums, both lookup
''' functions, the table filling and the hard-coded width sums used in the layout.
''' </summary>
Module mdlKyokaKakuninShomei

    ''' <summary>
    ''' Ordinals 0 to 33 are the grid column positions and names, so reordering or inserting members
    ''' must be mirrored in frmKyokaKakuninShomei's colKyokaGyoshu.
    ''' </summary>
    Public Enum KyokaGyoshuColCode
        ColMinCode
        ColPmtDate
        ColPmtType
        ColPmtYear
        ColPmtNo
        ColDoboku
        ColKenchiku
        ColDaiku
        ColSakan
        ColTobiDoko
        ColIshi
        ColYane
        ColDenki
        ColKan
        ColTile
        ColKoKozobutsu
        ColTekkin
        ColHoso
        ColShunsetsu
        ColBankin
        ColGlass
        ColToso
        ColBosui
        ColNaiso
        ColKikaiKigu
        ColNetsuZetsuen
        ColDenkiTsushin
        ColZoen
        ColSakusei
        ColTategu
        ColSuido
        ColShobo
        ColSeiso
        ColKaitai
    End Enum

    ''' <summary>
    ''' Values are pixels, read only through GetKyokaGyoshuColWidth; the first five widths are also
    ''' repeated as literals in the layout sums of MakeKyokaKakuninShomei, so a change here must be
    ''' copied there.
    ''' </summary>
    Public Enum KyokaGyoshuColWidth
        ColMinCodeWidth = 110       ' 許可申請先
        ColPmtDateWidth = 95        ' 許可年月日
        ColPmtTypeWidth = 50        ' 般特
        ColPmtYearWidth = 55        ' 許可年
        ColPmtNoWidth = 75          ' 許可番号
        ColDobokuWidth = 27         ' 土
        ColKenchikuWidth = 27       ' 建
        ColDaikuWidth = 27          ' 大
        ColSakanWidth = 27          ' 左
        ColTobiDokoWidth = 27       ' と
        ColIshiWidth = 27           ' 石
        ColYaneWidth = 27           ' 屋
        ColDenkiWidth = 27          ' 電
        ColKanWidth = 27            ' 管
        ColTileWidth = 27           ' タ
        ColKoKozobutsuWidth = 27    ' 鋼
        ColTekkinWidth = 27         ' 鉄
        ColHosoWidth = 27           ' 舗
        ColShunsetsuWidth = 27      ' しゅ
        ColBankinWidth = 27         ' 板
        ColGlassWidth = 27          ' ガ
        ColTosoWidth = 27           ' 塗
        ColBosuiWidth = 27          ' 防
        ColNaisoWidth = 27          ' 内
        ColKikaiKiguWidth = 27      ' 機
        ColNetsuZetsuenWidth = 27   ' 絶
        ColDenkiTsushinWidth = 27   ' 通
        ColZoenWidth = 27           ' 園
        ColSakuseiWidth = 27        ' 井
        ColTateguWidth = 27         ' 具
        ColSuidoWidth = 27          ' 水
        ColShoboWidth = 27          ' 消
        ColSeisoWidth = 27          ' 清
        ColKaitaiWidth = 27         ' 解
    End Enum

    '-----------------------------------------------------------------------
    '   建設業許可証明書の作成
    '
    '   戻り値  なし
    '-----------------------------------------------------------------------
    Public Sub MakeKyokaKakuninShomei(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)
        ' Any exception, from the layout or from the dialog itself, is shown in a message box and
        ' the form is disposed, so a failure returns to the caller.
        Dim frm As frmKyokaKakuninShomei = Nothing
        ' A failure in any step, including construction of the form, is handled by the single
        ' Catch below.
        Try


            frm = New frmKyokaKakuninShomei
            Dim UBoundKyokaGyoshuCol As Integer

            ' Dim with 34 gives 35 slots, indices 0 to 34; the enum fills 0 to 33, so slot 34
            ' keeps its default 0.
            UBoundKyokaGyoshuCol = 34
            Dim KyokaGyoshuCol(UBoundKyokaGyoshuCol) As Integer       ' KyokaGyoshuColCodeの列数

            ' Each slot receives its own enum value, giving an identity table from column position
            ' to column code that the form receives through GetColCode.
            KyokaGyoshuCol(KyokaGyoshuColCode.ColMinCode) = KyokaGyoshuColCode.ColMinCode
            KyokaGyoshuCol(KyokaGyoshuColCode.ColPmtDate) = KyokaGyoshuColCode.ColPmtDate
            KyokaGyoshuCol(KyokaGyoshuColCode.ColPmtType) = KyokaGyoshuColCode.ColPmtType
            KyokaGyoshuCol(KyokaGyoshuColCode.ColPmtYear) = KyokaGyoshuColCode.ColPmtYear
            KyokaGyoshuCol(KyokaGyoshuColCode.ColPmtNo) = KyokaGyoshuColCode.ColPmtNo
            KyokaGyoshuCol(KyokaGyoshuColCode.ColDoboku) = KyokaGyoshuColCode.ColDoboku
            KyokaGyoshuCol(KyokaGyoshuColCode.ColKenchiku) = KyokaGyoshuColCode.ColKenchiku
            KyokaGyoshuCol(KyokaGyoshuColCode.ColDaiku) = KyokaGyoshuColCode.ColDaiku
            KyokaGyoshuCol(KyokaGyoshuColCode.ColSakan) = KyokaGyoshuColCode.ColSakan
            KyokaGyoshuCol(KyokaGyoshuColCode.ColTobiDoko) = KyokaGyoshuColCode.ColTobiDoko
            KyokaGyoshuCol(KyokaGyoshuColCode.ColIshi) = KyokaGyoshuColCode.ColIshi
            KyokaGyoshuCol(KyokaGyoshuColCode.ColYane) = KyokaGyoshuColCode.ColYane
            KyokaGyoshuCol(KyokaGyoshuColCode.ColDenki) = KyokaGyoshuColCode.ColDenki
            KyokaGyoshuCol(KyokaGyoshuColCode.ColKan) = KyokaGyoshuColCode.ColKan
            KyokaGyoshuCol(KyokaGyoshuColCode.ColTile) = KyokaGyoshuColCode.ColTile
            KyokaGyoshuCol(KyokaGyoshuColCode.ColKoKozobutsu) = KyokaGyoshuColCode.ColKoKozobutsu
            KyokaGyoshuCol(KyokaGyoshuColCode.ColTekkin) = KyokaGyoshuColCode.ColTekkin
            KyokaGyoshuCol(KyokaGyoshuColCode.ColHoso) = KyokaGyoshuColCode.ColHoso
            KyokaGyoshuCol(KyokaGyoshuColCode.ColShunsetsu) = KyokaGyoshuColCode.ColShunsetsu
            KyokaGyoshuCol(KyokaGyoshuColCode.ColBankin) = KyokaGyoshuColCode.ColBankin
            KyokaGyoshuCol(KyokaGyoshuColCode.ColGlass) = KyokaGyoshuColCode.ColGlass
            KyokaGyoshuCol(KyokaGyoshuColCode.ColToso) = KyokaGyoshuColCode.ColToso
            KyokaGyoshuCol(KyokaGyoshuColCode.ColBosui) = KyokaGyoshuColCode.ColBosui
            KyokaGyoshuCol(KyokaGyoshuColCode.ColNaiso) = KyokaGyoshuColCode.ColNaiso
            KyokaGyoshuCol(KyokaGyoshuColCode.ColKikaiKigu) = KyokaGyoshuColCode.ColKikaiKigu
            KyokaGyoshuCol(KyokaGyoshuColCode.ColNetsuZetsuen) = KyokaGyoshuColCode.ColNetsuZetsuen
            KyokaGyoshuCol(KyokaGyoshuColCode.ColDenkiTsushin) = KyokaGyoshuColCode.ColDenkiTsushin
            KyokaGyoshuCol(KyokaGyoshuColCode.ColZoen) = KyokaGyoshuColCode.ColZoen
            KyokaGyoshuCol(KyokaGyoshuColCode.ColSakusei) = KyokaGyoshuColCode.ColSakusei
            KyokaGyoshuCol(KyokaGyoshuColCode.ColTategu) = KyokaGyoshuColCode.ColTategu
            KyokaGyoshuCol(KyokaGyoshuColCode.ColSuido) = KyokaGyoshuColCode.ColSuido
            KyokaGyoshuCol(KyokaGyoshuColCode.ColShobo) = KyokaGyoshuColCode.ColShobo
            KyokaGyoshuCol(KyokaGyoshuColCode.ColSeiso) = KyokaGyoshuColCode.ColSeiso
            KyokaGyoshuCol(KyokaGyoshuColCode.ColKaitai) = KyokaGyoshuColCode.ColKaitai

            ' PrefCode 12 keeps pnlKyokaGyoshaData visible and places the buttons on one row; 42
            ' and every other value hide that panel and move the lower controls up.
            Select Case PrefCode
                Case 12
                    ' 建設業許可證明書
                    With frm
                        .lblKakuninShomei.Visible = False
                        .cboKakuninShomei.Visible = False
                        ' lblNeedNum takes the place of the hidden lblKakuninShomei, and
                        ' txtNeedNum follows 75 px to its right.
                        .lblNeedNum.Left = .lblKakuninShomei.Left
                        .txtNeedNum.Left = .lblNeedNum.Left + 75
                        .btnGyoshuSansho.Top = .btnInputShinseisha.Top
                        .btnGyoshuSansho.Left = .btnInputShinseisha.Right + 6
                        .lblInfo.Text = "※申請する許可業種にチェックを付けてください。"
                        .lblInfo.AutoSize = True
                        ' Integer division centres the label vertically on the button: a 30 px
                        ' button and a 14 px label give an offset of 8.
                        .lblInfo.Top = .btnInputShinseisha.Top + (.btnInputShinseisha.Height - .lblInfo.Height) \ 2
                        .lblInfo.Left = .btnGyoshuSansho.Right + 40
                        ' 35 plus the first five column widths (110+95+50+55+75 = 385) puts the
                        ' group 420 px right of the grid's left edge, where the sixth column
                        ' starts.
                        .grpGyoshuPrintSetting.Left = .dgvKyokaGyoshuData.Left + 35 + 110 + 95 + 50 + 55 + 75
                        ' Order matters: the grid is placed first, the group is placed from the
                        ' grid's bottom, and the panel height from the group's bottom, so each
                        ' line reads the one before it.
                        .dgvKyokaGyoshuData.Top = .btnInputShinseisha.Bottom + 15
                        .grpGyoshuPrintSetting.Top = .dgvKyokaGyoshuData.Bottom + 5
                        .pnlSheet.Height = .grpGyoshuPrintSetting.Bottom + 25
                        ' The form is 30 px shorter, matching the tighter layout above.
                        .Height = .Height - 30
                    End With

                Case 42
                    ' 建設工事の許可証明連名交付願
                    With frm
                        .pnlKyokaGyoshaData.Visible = False
                        ' Controls move up 115 px and the grid 110 px to take the space freed by
                        ' the hidden pnlKyokaGyoshaData.
                        .btnInputShinseisha.Top = .btnInputShinseisha.Top - 115
                        .btnGyoshuSansho.Top = .btnGyoshuSansho.Top - 115
                        .grpGyoshuPrintSetting.Top = .grpGyoshuPrintSetting.Top - 115
                        .lblInfo.Top = .lblInfo.Top - 115
                        ' The sum leaves out the 110 px of ColMinCode: 35+95+50+55+75 gives 310 px
                        ' from the grid's left edge.
                        .grpGyoshuPrintSetting.Left = .dgvKyokaGyoshuData.Left + 35 + 95 + 50 + 55 + 75
                        .dgvKyokaGyoshuData.Top = .dgvKyokaGyoshuData.Top - 110
                        .grpGyoshuPrintSetting.Top = .dgvKyokaGyoshuData.Bottom + 5
                        .pnlSheet.Height = .grpGyoshuPrintSetting.Bottom + 25
                        ' The form shrinks by 120 px, against 30 px in case 12.
                        .Height = .Height - 120
                        ' Only this branch hides lblKakuninShomei and cboKakuninShomei and
                        ' retitles the form; the Else branch keeps them.
                        .lblKakuninShomei.Visible = False
                        .cboKakuninShomei.Visible = False
                        .lblNeedNum.Left = .lblKakuninShomei.Left
                        .txtNeedNum.Left = .lblNeedNum.Left + 75
                        .lblTitle.Text = "建設業許可証明書交付願"
                        .lblNeedNum.Text = "必要部数　　　　　　部"
                    End With

                Case Else
                    ' 経営状況分析の結果交付申請書（様式第十三の二） 及び 経営規模等評価の結果交付申請書（様式第十三の三）
                    With frm
                        ' Same moves as case 42 without hiding the combo box or changing lblTitle
                        ' and lblNeedNum.
                        .pnlKyokaGyoshaData.Visible = False
                        .btnInputShinseisha.Top = .btnInputShinseisha.Top - 115
                        .btnGyoshuSansho.Top = .btnGyoshuSansho.Top - 115
                        .grpGyoshuPrintSetting.Top = .grpGyoshuPrintSetting.Top - 115
                        .lblInfo.Top = .lblInfo.Top - 115
                        .grpGyoshuPrintSetting.Left = .dgvKyokaGyoshuData.Left + 35 + 95 + 50 + 55 + 75
                        .dgvKyokaGyoshuData.Top = .dgvKyokaGyoshuData.Top - 110
                        .grpGyoshuPrintSetting.Top = .dgvKyokaGyoshuData.Bottom + 5
                        .pnlSheet.Height = .grpGyoshuPrintSetting.Bottom + 25
                        .Height = .Height - 120
                    End With

            End Select

            ' These settings apply to every PrefCode and run after the branch layout, so the width
            ' set here is not changed by the branches.
            With frm
                .Text = PaperName
                ' The form spans the full working width of the primary screen, whichever screen
                ' the form later opens on.
                .Width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width    ' フレームの幅
                .SetCustID = CustID
                .SetPrefCode = PrefCode
                ' Passes the code table and its upper bound 34, not the column count of 34.
                .GetColCode(KyokaGyoshuCol, UBoundKyokaGyoshuCol)  ' KyokaGyoshuColデータを転送
                .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                ' ShowDialog blocks until the form closes; the form is then disposed in the next
                ' lines.
                .ShowDialog()                   ' Formを表示
                If Not frm Is Nothing Then
                    .Dispose()
                End If

            End With

        Catch ex As Exception

            ' frm is still Nothing here when the constructor itself threw, so Dispose is skipped.
            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            ' The exception text is only shown; the caller receives no error and the Sub returns
            ' normally.
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the grid heading text for a column code; codes outside 0 to 33 fall through the
    ''' Select Case and return an empty string.
    ''' </summary>
    Public Function GetKyokaGyoshuColName(ByVal ColCode As Integer, ByVal PrefCode As Long) As String
        Try

            Dim ColName As String

            ColName = ""

            ' An Integer compared with enum members matches by value, so ColDoboku (5) gives its
            ' heading.
            Select Case ColCode
                Case KyokaGyoshuColCode.ColMinCode
                    ColName = "許可申請先"
                Case KyokaGyoshuColCode.ColPmtDate
                    ColName = "許可年月日"
                Case KyokaGyoshuColCode.ColPmtType
                    ColName = "般特"
                Case KyokaGyoshuColCode.ColPmtYear
                    ColName = "許可年"
                Case KyokaGyoshuColCode.ColPmtNo
                    ColName = "許可番号"
                Case KyokaGyoshuColCode.ColDoboku
                    ColName = "土"
                Case KyokaGyoshuColCode.ColKenchiku
                    ColName = "建"
                Case KyokaGyoshuColCode.ColDaiku
                    ColName = "大"
                Case KyokaGyoshuColCode.ColSakan
                    ColName = "左"
                Case KyokaGyoshuColCode.ColTobiDoko
                    ColName = "と"
                Case KyokaGyoshuColCode.ColIshi
                    ColName = "石"
                Case KyokaGyoshuColCode.ColYane
                    ColName = "屋"
                Case KyokaGyoshuColCode.ColDenki
                    ColName = "電"
                Case KyokaGyoshuColCode.ColKan
                    ColName = "管"
                Case KyokaGyoshuColCode.ColTile
                    ColName = "タ"
                Case KyokaGyoshuColCode.ColKoKozobutsu
                    ColName = "鋼"
                Case KyokaGyoshuColCode.ColTekkin
                    ColName = "鉄"
                Case KyokaGyoshuColCode.ColHoso
                    ' PrefCode 27 and every other value give the same text, so the result never
                    ' depends on PrefCode.
                    Select Case PrefCode
                        Case 27
                            ColName = "舗"
                        Case Else
                            ColName = "舗"
                    End Select
                Case KyokaGyoshuColCode.ColShunsetsu
                    ColName = "しゅ"
                Case KyokaGyoshuColCode.ColBankin
                    ColName = "板"
                Case KyokaGyoshuColCode.ColGlass
                    ColName = "ガ"
                Case KyokaGyoshuColCode.ColToso
                    ColName = "塗"
                Case KyokaGyoshuColCode.ColBosui
                    ColName = "防"
                Case KyokaGyoshuColCode.ColNaiso
                    ColName = "内"
                Case KyokaGyoshuColCode.ColKikaiKigu
                    ColName = "機"
                Case KyokaGyoshuColCode.ColNetsuZetsuen
                    ColName = "絶"
                Case KyokaGyoshuColCode.ColDenkiTsushin
                    ColName = "通"
                Case KyokaGyoshuColCode.ColZoen
                    ColName = "園"
                Case KyokaGyoshuColCode.ColSakusei
                    ColName = "井"
                Case KyokaGyoshuColCode.ColTategu
                    ColName = "具"
                Case KyokaGyoshuColCode.ColSuido
                    ColName = "水"
                Case KyokaGyoshuColCode.ColShobo
                    ColName = "消"
                Case KyokaGyoshuColCode.ColSeiso
                    ColName = "清"
                Case KyokaGyoshuColCode.ColKaitai
                    ColName = "解"
            End Select

            ' Assigning to the function name sets the return value; reaching End Function returns
            ' it.
            GetKyokaGyoshuColName = ColName


        Catch ex As Exception
            ' Any exception yields an empty heading rather than propagating to the grid setup.
            GetKyokaGyoshuColName = ""

        End Try

    End Function

    ''' <summary>
    ''' Width in pixels per column code, from KyokaGyoshuColWidth. Codes outside 0 to 33 give 0, and
    ''' PrefCode is not consulted.
    ''' </summary>
    Public Function GetKyokaGyoshuColWidth(ByVal ColCode As Integer, ByVal PrefCode As Long) As Integer
        Try

            Dim ColWidth As Integer

            ColWidth = 0

            ' Example: ColDoboku (5) gives 27 and ColMinCode (0) gives 110; every trade column
            ' from ColDoboku onward is 27 px.
            Select Case ColCode
                Case KyokaGyoshuColCode.ColMinCode
                    ColWidth = KyokaGyoshuColWidth.ColMinCodeWidth
                Case KyokaGyoshuColCode.ColPmtDate
                    ColWidth = KyokaGyoshuColWidth.ColPmtDateWidth
                Case KyokaGyoshuColCode.ColPmtType
                    ColWidth = KyokaGyoshuColWidth.ColPmtTypeWidth
                Case KyokaGyoshuColCode.ColPmtYear
                    ColWidth = KyokaGyoshuColWidth.ColPmtYearWidth
                Case KyokaGyoshuColCode.ColPmtNo
                    ColWidth = KyokaGyoshuColWidth.ColPmtNoWidth
                Case KyokaGyoshuColCode.ColDoboku
                    ColWidth = KyokaGyoshuColWidth.ColDobokuWidth
                Case KyokaGyoshuColCode.ColKenchiku
                    ColWidth = KyokaGyoshuColWidth.ColKenchikuWidth
                Case KyokaGyoshuColCode.ColDaiku
                    ColWidth = KyokaGyoshuColWidth.ColDaikuWidth
                Case KyokaGyoshuColCode.ColSakan
                    ColWidth = KyokaGyoshuColWidth.ColSakanWidth
                Case KyokaGyoshuColCode.ColTobiDoko
                    ColWidth = KyokaGyoshuColWidth.ColTobiDokoWidth
                Case KyokaGyoshuColCode.ColIshi
                    ColWidth = KyokaGyoshuColWidth.ColIshiWidth
                Case KyokaGyoshuColCode.ColYane
                    ColWidth = KyokaGyoshuColWidth.ColYaneWidth
                Case KyokaGyoshuColCode.ColDenki
                    ColWidth = KyokaGyoshuColWidth.ColDenkiWidth
                Case KyokaGyoshuColCode.ColKan
                    ColWidth = KyokaGyoshuColWidth.ColKanWidth
                Case KyokaGyoshuColCode.ColTile
                    ColWidth = KyokaGyoshuColWidth.ColTileWidth
                Case KyokaGyoshuColCode.ColKoKozobutsu
                    ColWidth = KyokaGyoshuColWidth.ColKoKozobutsuWidth
                Case KyokaGyoshuColCode.ColTekkin
                    ColWidth = KyokaGyoshuColWidth.ColTekkinWidth
                Case KyokaGyoshuColCode.ColHoso
                    ColWidth = KyokaGyoshuColWidth.ColHosoWidth
                Case KyokaGyoshuColCode.ColShunsetsu
                    ColWidth = KyokaGyoshuColWidth.ColShunsetsuWidth
                Case KyokaGyoshuColCode.ColBankin
                    ColWidth = KyokaGyoshuColWidth.ColBankinWidth
                Case KyokaGyoshuColCode.ColGlass
                    ColWidth = KyokaGyoshuColWidth.ColGlassWidth
                Case KyokaGyoshuColCode.ColToso
                    ColWidth = KyokaGyoshuColWidth.ColTosoWidth
                Case KyokaGyoshuColCode.ColBosui
                    ColWidth = KyokaGyoshuColWidth.ColBosuiWidth
                Case KyokaGyoshuColCode.ColNaiso
                    ColWidth = KyokaGyoshuColWidth.ColNaisoWidth
                Case KyokaGyoshuColCode.ColKikaiKigu
                    ColWidth = KyokaGyoshuColWidth.ColKikaiKiguWidth
                Case KyokaGyoshuColCode.ColNetsuZetsuen
                    ColWidth = KyokaGyoshuColWidth.ColNetsuZetsuenWidth
                Case KyokaGyoshuColCode.ColDenkiTsushin
                    ColWidth = KyokaGyoshuColWidth.ColDenkiTsushinWidth
                Case KyokaGyoshuColCode.ColZoen
                    ColWidth = KyokaGyoshuColWidth.ColZoenWidth
                Case KyokaGyoshuColCode.ColSakusei
                    ColWidth = KyokaGyoshuColWidth.ColSakuseiWidth
                Case KyokaGyoshuColCode.ColTategu
                    ColWidth = KyokaGyoshuColWidth.ColTateguWidth
                Case KyokaGyoshuColCode.ColSuido
                    ColWidth = KyokaGyoshuColWidth.ColSuidoWidth
                Case KyokaGyoshuColCode.ColShobo
                    ColWidth = KyokaGyoshuColWidth.ColShoboWidth
                Case KyokaGyoshuColCode.ColSeiso
                    ColWidth = KyokaGyoshuColWidth.ColSeisoWidth
                Case KyokaGyoshuColCode.ColKaitai
                    ColWidth = KyokaGyoshuColWidth.ColKaitaiWidth
            End Select

            ' Enum values widen to Integer, so the width is returned unchanged as a pixel count.
            GetKyokaGyoshuColWidth = ColWidth

        Catch ex As Exception
            ' On an exception the width falls back to 0, the same value returned for an unknown
            ' code.
            GetKyokaGyoshuColWidth = 0

        End Try

    End Function

End Module

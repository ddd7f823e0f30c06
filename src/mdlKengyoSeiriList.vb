' Sets up and shows a modal dialog for a list report, and maps integer row and column codes to
' their header captions and column widths. MakeKengyoSeiriList gives the form, in order, the
' column codes and then the row codes for three tables (sales by category, expenses by category,
' completed-work cost), each with a count. It then sets the window title and customer ID and opens
' the dialog. The enums define those codes and the matching widths. The public Get*Name and
' Get*Width functions turn a code into a caption or width and fall back to an empty string or 0
' for unknown codes.
Imports Microsoft.Office

Module mdlKengyoSeiriList
    ''' <summary>
    ''' A new form is created on every call. PaperName is used both as the dialog title and as the
    ''' caption of the error box, and CustID is handed to the form through SetCustID before the
    ''' dialog opens.
    ''' </summary>
    Sub MakeKengyoSeiriList(ByVal CustID As Long, ByVal PaperName As String)
        Dim frm As New frmKengyoSeiriList
        ' Exceptions raised while configuring or showing the dialog are shown in a message box
        ' and do not reach the caller.
        Try
            With frm
                ' The count passed after each array equals the array's length (2 here), so if you
                ' add a code to an array, raise its count to match.
                .GetUriageColCode(New Integer() {UriageKubunColCode.colKubun, UriageKubunColCode.colKingaku}, 2)
                .GetHiyoKubunColCode(New Integer() {HiyoKubunColCode.colKamoku, HiyoKubunColCode.colKingaku, HiyoKubunColCode.colKankoKamoku, _
                                                HiyoKubunColCode.colKankoKingaku, HiyoKubunColCode.colSeizo, HiyoKubunColCode.colHankan}, 6)
                .GetKankoGenkaColCode(New Integer() {KankoGenkaColCode.colKamoku, KankoGenkaColCode.colKojiHiyo, KankoGenkaColCode.colKishuMisei, _
                                                KankoGenkaColCode.colKimatuMisei, KankoGenkaColCode.colGenka}, 5)
                .GetUriageRowCode(New Integer() {UriageKubunRowCode.rowKanko, UriageKubunRowCode.rowKengyo, _
                                                UriageKubunRowCode.rowGokei}, 3)
                ' The count 27 covers the 26 expense items (codes 0–25) plus rowGokei, whose code
                ' is 99. It is a number of entries, not the highest code, because the codes are
                ' not contiguous.
                .GetHiyoKubunRowCode(New Integer() {HiyokubunRowCode.rowZairyo, HiyokubunRowCode.rowRomu, HiyokubunRowCode.rowGaityu, _
                                                HiyokubunRowCode.rowYakuin, HiyokubunRowCode.rowTeate, HiyokubunRowCode.rowTaisyoku, _
                                                HiyokubunRowCode.rowHote_Romu, HiyokubunRowCode.rowHote_Jin, _
                                                HiyokubunRowCode.rowFukuri_Romu, HiyokubunRowCode.rowFukuti_Jin, _
                                                HiyokubunRowCode.rowSyuzen, HiyokubunRowCode.rowJimuYohin, _
                                                HiyokubunRowCode.rowTsushin, HiyokubunRowCode.rowSuido, _
                                                HiyokubunRowCode.rowChosa, HiyokubunRowCode.rowKokoku, _
                                                HiyokubunRowCode.rowKashiKuri, HiyokubunRowCode.rowKashiSon, _
                                                HiyokubunRowCode.rowKosai, HiyokubunRowCode.rowKifu, _
                                                HiyokubunRowCode.rowJidai, HiyokubunRowCode.rowGenka, _
                                                 HiyokubunRowCode.rowKenkyu, HiyokubunRowCode.rowSozei, _
                                                 HiyokubunRowCode.rowHoken, HiyokubunRowCode.rowZappi, _
                                                HiyokubunRowCode.rowGokei}, 27)
                ' Six entries: codes 0–4 for the cost items plus rowGokei at 99.
                .GetKankoGenkaRowCode(New Integer() {KankoGenkaRowCode.rowZairyo, KankoGenkaRowCode.rowRomu, _
                                                KankoGenkaRowCode.rowGaityu, KankoGenkaRowCode.rowKeihi, _
                                                KankoGenkaRowCode.rowKeihi_Jin, KankoGenkaRowCode.rowGokei}, 6)

                ' The title and customer ID must be set before ShowDialog, because that call
                ' blocks until the user closes the dialog.
                .Text = PaperName
                .SetCustID = CustID

                .StartPosition = FormStartPosition.CenterScreen
                .ShowDialog()
                ' A form shown with ShowDialog is not disposed automatically when it closes, so
                ' Dispose releases its resources once the modal session ends.
                If Not frm Is Nothing Then
                    .Dispose()
                End If
            End With
        Catch ex As Exception
            ' Only the exception text reaches the user, under the report name as the box title,
            ' and the sub then returns normally.
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Without explicit values these codes are 0 and 1, in declared order. The Select Case blocks
    ''' below match on these values.
    ''' </summary>
    Enum UriageKubunColCode
        colKubun
        colKingaku
    End Enum
    ''' <summary>
    ''' Each width is paired by name with a UriageKubunColCode member and read through
    ''' GetUriageKubunColWidth. Together the two columns are 165 + 195 = 360 wide.
    ''' </summary>
    Enum UriageKubunColCodeWidth
        colKubunWidth = 165
        colKingakuWidth = 195
    End Enum
    Enum HiyoKubunColCode
        colKamoku
        colKingaku
        colKankoKamoku
        colKankoKingaku
        colSeizo
        colHankan
    End Enum
    ''' <summary>
    ''' The six expense columns total 165 + 103 + 110 × 4 = 708, the same total as the KankoGenka
    ''' columns.
    ''' </summary>
    Enum HiyokubunColCodeWidth
        colKamokuWidth = 165
        colKingakuWidth = 103
        colKankoKamokuWidth = 110
        colKankoKingakuWidth = 110
        colSeizoWidth = 110
        colHankanWidth = 110
    End Enum
    Enum KankoGenkaColCode
        colKamoku
        colKojiHiyo
        colKishuMisei
        colKimatuMisei
        colGenka
    End Enum
    ''' <summary>
    ''' The total is 165 + 140 + 135 + 135 + 133 = 708, which matches the expense table. Changing
    ''' one width alters that agreement.
    ''' </summary>
    Enum KankoGenkaColCodeWidth
        colKamokuWidth = 165
        colKojiHiyoWidth = 140
        colKishuMiseiWidth = 135
        colKimatuMiseiWidth = 135
        colGenkaWidth = 133
    End Enum
    Enum UriageKubunRowCode
        rowKanko
        rowKengyo
        rowGokei
    End Enum
    ''' <summary>
    ''' rowGokei is fixed at 99 so the total row keeps its code when item rows are added, as long as
    ''' the item codes, counting up from 0, stay below 99.
    ''' </summary>
    Enum KankoGenkaRowCode
        rowZairyo
        rowRomu
        rowGaityu
        rowKeihi
        rowKeihi_Jin
        rowGokei = 99
    End Enum
    ''' <summary>
    ''' Item rows run 0–25 in declared order, and the total row is pinned at 99. Inserting a member
    ''' in the middle shifts the code of every member after it.
    ''' </summary>
    Enum HiyokubunRowCode
        rowZairyo
        rowRomu
        rowGaityu
        rowYakuin
        rowTeate
        rowTaisyoku
        rowHote_Romu '法定福利費（労務費）
        rowHote_Jin '法定福利費（人件費）
        rowFukuri_Romu '福利厚生費（労務費）
        rowFukuti_Jin '福利厚生費（人件費）
        rowSyuzen
        rowJimuYohin
        rowTsushin
        rowSuido
        rowChosa
        rowKokoku
        rowKashiKuri
        rowKashiSon
        rowKosai
        rowKifu
        rowJidai
        rowGenka
        rowKenkyu
        rowSozei
        rowHoken
        rowZappi
        rowGokei = 99


    End Enum

    ''' <summary>
    ''' Each name and width lookup follows one pattern. A local starts at its default, Select Case
    ''' overwrites it for a known code, and Case Else leaves it unchanged. For example, code 1
    ''' returns "金額" and code 5 returns "". The Catch block swallows any exception and falls through
    ''' to the same default.
    ''' </summary>
    Public Function GetUriageKubunColName(ByVal ColCode As Integer) As String
        Try
            Dim ColName As String = ""
            Select Case ColCode
                Case UriageKubunColCode.colKubun
                    ColName = "区分"
                Case UriageKubunColCode.colKingaku
                    ColName = "金額"
                Case Else

            End Select
            Return ColName
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Function GetHiyoKubunColName(ByVal ColCode As Integer) As String
        Try
            Dim ColName As String = ""
            Select Case ColCode
                Case HiyoKubunColCode.colKamoku
                    ' vbCrLf splits the caption over two lines, which keeps narrow header cells
                    ' readable.
                    ColName = "決定されている" & vbCrLf & "勘定科目"
                Case HiyoKubunColCode.colKingaku
                    ColName = "金額"
                Case HiyoKubunColCode.colKankoKamoku
                    ColName = "完成工事原価" & vbCrLf & "科目"
                Case HiyoKubunColCode.colKankoKingaku
                    ColName = "完成工事原価" & vbCrLf & "金額"
                Case HiyoKubunColCode.colSeizo
                    ColName = "製造原価"
                Case HiyoKubunColCode.colHankan
                    ColName = "販売費及び" & vbCrLf & "一般管理費"
                Case Else

            End Select
            Return ColName

        Catch ex As Exception
        End Try
        Return ""

    End Function

    Public Function GetKankoGenkaColName(ByVal ColCode As Integer) As String
        Try
            Dim ColName As String = ""
            Select Case ColCode
                Case KankoGenkaColCode.colKamoku
                    ' The subject column has an empty caption, so for this function an empty
                    ' result does not by itself mean the code was unknown.
                    ColName = ""
                Case KankoGenkaColCode.colKojiHiyo
                    ColName = "当期総工事" & vbCrLf & "費用"
                Case KankoGenkaColCode.colKishuMisei
                    ColName = "期首未成工事" & vbCrLf & "支出金"
                Case KankoGenkaColCode.colKimatuMisei
                    ColName = "期末未成工事" & vbCrLf & "支出金"
                Case KankoGenkaColCode.colGenka
                    ColName = "当期完成工事" & vbCrLf & "原価"
                Case Else

            End Select
            Return ColName
        Catch ex As Exception
        End Try
        Return ""

    End Function

    Public Function GetUriageKubunRowName(ByVal RowCode As Integer) As String
        Try
            Dim RowName As String = ""
            Select Case RowCode
                Case UriageKubunRowCode.rowKanko
                    RowName = "完成工事高"
                Case UriageKubunRowCode.rowKengyo
                    RowName = "兼業事業売上高"
                Case UriageKubunRowCode.rowGokei
                    RowName = "合計"
                Case Else

            End Select
            Return RowName

        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Function GetHiyokubunRowName(ByVal RowCode As Integer) As String
        Try
            Dim RowName As String = ""
            Select Case RowCode
                Case HiyokubunRowCode.rowZairyo
                    RowName = "材料費"
                Case HiyokubunRowCode.rowRomu
                    RowName = "労務費"
                Case HiyokubunRowCode.rowGaityu
                    RowName = "外注費"
                Case HiyokubunRowCode.rowYakuin
                    RowName = "役員報酬"
                Case HiyokubunRowCode.rowTeate
                    RowName = "従業員給料手当"
                Case HiyokubunRowCode.rowTaisyoku
                    RowName = "退職金"
                ' rowHote_Romu and rowHote_Jin map to the same caption. Only the row code tells
                ' the labour-cost row from the personnel-cost row, and the same holds for the two
                ' welfare rows below.
                Case HiyokubunRowCode.rowHote_Romu
                    RowName = "法定福利費"
                Case HiyokubunRowCode.rowHote_Jin
                    RowName = "法定福利費"
                Case HiyokubunRowCode.rowFukuri_Romu
                    RowName = "福利厚生費"
                Case HiyokubunRowCode.rowFukuti_Jin
                    RowName = "福利厚生費"

                Case HiyokubunRowCode.rowSyuzen
                    RowName = "修繕維持費"
                Case HiyokubunRowCode.rowJimuYohin
                    RowName = "事務用品費"
                Case HiyokubunRowCode.rowTsushin
                    RowName = "通信交通費"
                Case HiyokubunRowCode.rowSuido
                    RowName = "動力用水光熱費"
                Case HiyokubunRowCode.rowChosa
                    RowName = "調査研究費"
                Case HiyokubunRowCode.rowKokoku
                    RowName = "広告宣伝費"
                Case HiyokubunRowCode.rowKashiKuri
                    RowName = "貸倒引当金繰入額"
                Case HiyokubunRowCode.rowKashiSon
                    RowName = "貸倒損失"
                Case HiyokubunRowCode.rowKosai
                    RowName = "交際費"
                Case HiyokubunRowCode.rowKifu
                    RowName = "寄付金"
                Case HiyokubunRowCode.rowJidai
                    RowName = "地代家賃"
                Case HiyokubunRowCode.rowGenka
                    RowName = "減価償却費"
                Case HiyokubunRowCode.rowKenkyu
                    RowName = "研究費及び開発費償却"
                Case HiyokubunRowCode.rowSozei
                    RowName = "租税公課"
                Case HiyokubunRowCode.rowHoken
                    RowName = "保険料"
                Case HiyokubunRowCode.rowZappi
                    RowName = "雑費"

                ' This case matches 99, the fixed code of the total row, not the next value after
                ' rowZappi (25).
                Case HiyokubunRowCode.rowGokei
                    RowName = "合計"

                Case Else

            End Select
            Return RowName
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Public Function GetKankoGenkaRowName(ByVal RowCode As Integer) As String
        Try
            Dim RowName As String = ""
            Select Case RowCode
                Case KankoGenkaRowCode.rowZairyo
                    RowName = "材料費"
                Case KankoGenkaRowCode.rowRomu
                    RowName = "労務費"
                Case KankoGenkaRowCode.rowGaityu
                    RowName = "外注費"
                Case KankoGenkaRowCode.rowKeihi
                    RowName = "経費"
                Case KankoGenkaRowCode.rowKeihi_Jin
                    ' The parentheses mark this row as a breakdown within the expenses row above
                    ' it rather than as a separate item.
                    RowName = "(うち人件費)"
                Case KankoGenkaRowCode.rowGokei
                    RowName = "合計"
                Case Else

            End Select
            Return RowName
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Each enum width is widened to Integer on assignment. For example, code 0 gives 165 and code
    ''' 1 gives 195, while any other code leaves the width at 0.
    ''' </summary>
    Public Function GetUriageKubunColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ColWidth As Integer = 0
            Select Case ColCode
                Case UriageKubunColCode.colKubun
                    ColWidth = UriageKubunColCodeWidth.colKubunWidth
                Case UriageKubunColCode.colKingaku
                    ColWidth = UriageKubunColCodeWidth.colKingakuWidth
                Case Else

            End Select
            Return ColWidth
        Catch ex As Exception

        End Try
        Return 0
    End Function
    ''' <summary>
    ''' For example, colKingaku (1) gives 103 and colHankan (5) gives 110. An out-of-range code
    ''' returns 0, not an error.
    ''' </summary>
    Public Function GetHiyoKubunColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ColWidth As Integer = 0
            Select Case ColCode
                Case HiyoKubunColCode.colKamoku
                    ColWidth = HiyokubunColCodeWidth.colKamokuWidth
                Case HiyoKubunColCode.colKingaku
                    ColWidth = HiyokubunColCodeWidth.colKingakuWidth
                Case HiyoKubunColCode.colKankoKamoku
                    ColWidth = HiyokubunColCodeWidth.colKankoKamokuWidth
                Case HiyoKubunColCode.colKankoKingaku
                    ColWidth = HiyokubunColCodeWidth.colKankoKingakuWidth
                Case HiyoKubunColCode.colSeizo
                    ColWidth = HiyokubunColCodeWidth.colSeizoWidth
                Case HiyoKubunColCode.colHankan
                    ColWidth = HiyokubunColCodeWidth.colHankanWidth
                Case Else

            End Select
            Return ColWidth

        Catch ex As Exception
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' For example, colGenka (4) gives 133. Unlike GetKankoGenkaColName, the subject column (0) has
    ''' a real value here: a width of 165.
    ''' </summary>
    Public Function GetKankoGenkaColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ColWidth As Integer = 0
            Select Case ColCode
                Case KankoGenkaColCode.colKamoku
                    ColWidth = KankoGenkaColCodeWidth.colKamokuWidth
                Case KankoGenkaColCode.colKojiHiyo
                    ColWidth = KankoGenkaColCodeWidth.colKojiHiyoWidth
                Case KankoGenkaColCode.colKishuMisei
                    ColWidth = KankoGenkaColCodeWidth.colKishuMiseiWidth
                Case KankoGenkaColCode.colKimatuMisei
                    ColWidth = KankoGenkaColCodeWidth.colKimatuMiseiWidth
                Case KankoGenkaColCode.colGenka
                    ColWidth = KankoGenkaColCodeWidth.colGenkaWidth
                Case Else

            End Select
            Return ColWidth

        Catch ex As Exception
        End Try
        Return 0
    End Function

End Module

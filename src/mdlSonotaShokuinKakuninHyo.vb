''' <summary>
''' Opens the combined staff roster dialog for one customer and supplies the tables that describe
''' its two column layouts. MakeSonotaShokuinHyo builds two ordered arrays of column codes, one for
''' the accounting/qualification-holder list and one for the other-staff list. It hands both arrays,
''' their counts, the customer ID and the caption to the form, then shows the form modally. The four
''' lookup functions map each column code to a header string and a width, and this module does not
''' call them itself. The two code sets use separate numeric ranges, 0 to 3 and 4 to 10, so one
''' integer names one column of one list.
''' </summary>
Module mdlSonotaShokuinKakuninHyo

    '------------------------------------------------------------------------------------------
    ' 経理事務・資格保有者名簿 列コード
    '------------------------------------------------------------------------------------------
    Enum KeiriShikakuHoyuuMeiboColCode

        ''' <summary>
        ''' Codes run 0 to 3 by implicit increment. They are both the Select Case keys in the lookup
        ''' functions below and the values stored in the array passed to the form, so renumbering
        ''' them changes both.
        ''' </summary>
        ColName = 0
        ColBirthday
        ColQualification
        ColIsGijutsusya
    End Enum

    '------------------------------------------------------------------------------------------
    ' 経理事務・資格保有者名簿 列幅
    '------------------------------------------------------------------------------------------
    Enum KeiriShikakuHoyuuMeiboColWidth

        ''' <summary>
        ''' GetKeiriShikakuHoyuuMeiboColWidth returns these values as plain integers. The four
        ''' widths add up to 105 + 95 + 160 + 80 = 440.
        ''' </summary>
        ColNameWidth = 105
        ColBirthdayWidth = 95
        ColQualificationWidth = 160
        ColIsGijutsusyaWidth = 80
    End Enum

    '------------------------------------------------------------------------------------------
    ' その他職員名簿 列コード
    '------------------------------------------------------------------------------------------
    Enum SonotaSyokuinMeiboColCode

        ''' <summary>
        ''' Starting at 4 keeps these codes (4 to 10) apart from the accounting list's 0 to 3, so
        ''' ColName here is 4 and ColOthersCheck is 10. The lookup functions key on these values,
        ''' not on array positions.
        ''' </summary>
        ColName = 4
        ColBirthday
        ColYakuinCheck
        ColSyomuCheck
        ColKeiriCheck
        ColEigyoCheck
        ColOthersCheck
    End Enum

    '------------------------------------------------------------------------------------------
    ' その他職員名簿 列幅
    '------------------------------------------------------------------------------------------
    Enum SonotaSyokuinMeiboColWidth

        ''' <summary>
        ''' The seven widths add up to 105 + 95 + 48 + 46 + 46 + 46 + 54 = 440, the same total as
        ''' the accounting list. Name and birthday have the same widths in both lists.
        ''' </summary>
        ColNameWidth = 105
        ColBirthdayWidth = 95
        ColYakuinCheckWidth = 48
        ColSyomuCheckWidth = 46
        ColKeiriCheckWidth = 46
        ColEigyoCheckWidth = 46
        ColOthersCheckWidth = 54
    End Enum

    '------------------------------------------------------------------------------------------
    '　サブルーチン名：　Public Sub MakeSonotaShokuinHyo()
    '　処理　　　　　：　その他職員表名簿(統合)作成処理
    '　備考　　　　　：　
    '　引数　　　　　：　
    '　戻り値　　　　：　無し
    '------------------------------------------------------------------------------------------
    Public Sub MakeSonotaShokuinHyo(ByVal CustID As Long, ByVal PaperName As String)

        ' Any exception while building or showing the dialog is caught and shown to the user
        ' in a message box.
        Try

            Dim f As New frmSonotaShokuinKakuninHyo()

            ' 経理事務資格保有者数
            Dim KeiriColCount As Integer = 4
            ' Dim with upper bound KeiriColCount gives indices 0 to 4, which is five slots. The
            ' steps below fill slots 0 to 3, and the count of 4 is passed to the form together
            ' with the array.
            Dim KeiriColCode(KeiriColCount) As Integer
            KeiriColCode(0) = KeiriShikakuHoyuuMeiboColCode.ColName
            KeiriColCode(1) = KeiriShikakuHoyuuMeiboColCode.ColBirthday
            KeiriColCode(2) = KeiriShikakuHoyuuMeiboColCode.ColQualification
            KeiriColCode(3) = KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya


            ' その他職員
            Dim SonotaColCount As Integer = 7
            ' Same pattern as the accounting array: bound 7 gives eight slots, 0 to 7. Slots 0 to
            ' 6 receive the codes 4 to 10 in order, and the count 7 is passed with the array.
            Dim SonotaColCode(SonotaColCount) As Integer
            SonotaColCode(0) = SonotaSyokuinMeiboColCode.ColName
            SonotaColCode(1) = SonotaSyokuinMeiboColCode.ColBirthday
            SonotaColCode(2) = SonotaSyokuinMeiboColCode.ColYakuinCheck
            SonotaColCode(3) = SonotaSyokuinMeiboColCode.ColSyomuCheck
            SonotaColCode(4) = SonotaSyokuinMeiboColCode.ColKeiriCheck
            SonotaColCode(5) = SonotaSyokuinMeiboColCode.ColEigyoCheck
            SonotaColCode(6) = SonotaSyokuinMeiboColCode.ColOthersCheck

            With f

                .Text = PaperName
                .SetCustID = CustID
                .SetPrefCode = 2
                ' The column-code arrays and their counts are handed to the form before
                ' ShowDialog, so they are already set when the dialog opens.
                .GetKeiriColCode(KeiriColCode, KeiriColCount)
                .GetSonotaColCode(SonotaColCode, SonotaColCount)
                .StartPosition = FormStartPosition.CenterScreen

                ' ShowDialog blocks until the user closes the form. A form shown modally is not
                ' disposed when it closes, so the Dispose call below releases it.
                .ShowDialog()

                If Not f Is Nothing Then
                    .Dispose()
                End If

            End With

        Catch ex As Exception
            ' The report name is also the message box caption, so the error appears under the same
            ' title the dialog had.
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '------------------------------------------------------------------------------------------
    '　関数名：　Public Function GetKeiriShikakuHoyuuMeiboColName(ByVal ColCode As Integer) As String
    '　処理　：　経理資格保有者名簿の列名を取得する
    '　備考　：　
    '　引数　：　ByVal ColCode As Integer
    '　戻り値：　String型
    '------------------------------------------------------------------------------------------
    Public Function GetKeiriShikakuHoyuuMeiboColName(ByVal ColCode As Integer) As String

        Try

            Dim Result As String = ""

            ' ColCode is an Integer compared against the enum members. Any code outside 0 to 3,
            ' including an other-staff code such as 4, matches no case and leaves Result as the
            ' empty string.
            Select Case ColCode

                Case KeiriShikakuHoyuuMeiboColCode.ColName
                    Result = "氏　名"

                Case KeiriShikakuHoyuuMeiboColCode.ColBirthday
                    Result = "生年月日"

                Case KeiriShikakuHoyuuMeiboColCode.ColQualification
                    Result = "保有資格"

                Case KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya
                    Result = "技術職員名簿記載あり"

                Case Else

            End Select

            GetKeiriShikakuHoyuuMeiboColName = Result

        Catch ex As Exception
            ' On any exception the caller gets an empty header instead of an error, the same value
            ' returned for an unknown code.
            GetKeiriShikakuHoyuuMeiboColName = ""
        End Try

    End Function

    '------------------------------------------------------------------------------------------
    '　関数名：　Public Function GetSonotaSyokuinMeiboColName(ByVal ColCode As Integer) As String
    '　処理　：　その他職員名簿の列名を取得する
    '　備考　：　
    '　引数　：　ByVal ColCode As Integer
    '　戻り値：　String型
    '------------------------------------------------------------------------------------------
    Public Function GetSonotaSyokuinMeiboColName(ByVal ColCode As Integer) As String

        Try

            Dim Result As String = ""

            ' Only codes 4 to 10 match. For example, 8 returns 経理, while an accounting code such
            ' as 0 falls to Case Else and yields "".
            Select Case ColCode

                Case SonotaSyokuinMeiboColCode.ColName
                    Result = "氏　名"

                Case SonotaSyokuinMeiboColCode.ColBirthday
                    Result = "生年月日"

                Case SonotaSyokuinMeiboColCode.ColYakuinCheck
                    Result = "役員"

                Case SonotaSyokuinMeiboColCode.ColSyomuCheck
                    Result = "庶務"

                Case SonotaSyokuinMeiboColCode.ColKeiriCheck
                    Result = "経理"

                Case SonotaSyokuinMeiboColCode.ColEigyoCheck
                    Result = "営業"

                Case SonotaSyokuinMeiboColCode.ColOthersCheck
                    Result = "その他"

                Case Else

            End Select

            GetSonotaSyokuinMeiboColName = Result

        Catch ex As Exception
            GetSonotaSyokuinMeiboColName = ""
        End Try

    End Function

    '------------------------------------------------------------------------------------------
    '　関数名：　Public Function GetKeiriShikakuHoyuuMeiboColWidth(ByVal ColCode As Integer) As Integer
    '　処理　：　経理・資格保有者名簿の列幅の取得処理
    '　備考　：　
    '　引数　：　ByVal ColCode As Integer
    '　戻り値：　Integer型
    '------------------------------------------------------------------------------------------
    Public Function GetKeiriShikakuHoyuuMeiboColWidth(ByVal ColCode As Integer) As Integer

        Try

            Dim Result As Integer = 0

            ' For example, code 2 returns 160. An unknown code returns 0 rather than raising, so
            ' the result alone cannot tell a missing column from one of zero width.
            Select Case ColCode

                Case KeiriShikakuHoyuuMeiboColCode.ColName
                    Result = KeiriShikakuHoyuuMeiboColWidth.ColNameWidth

                Case KeiriShikakuHoyuuMeiboColCode.ColBirthday
                    Result = KeiriShikakuHoyuuMeiboColWidth.ColBirthdayWidth

                Case KeiriShikakuHoyuuMeiboColCode.ColQualification
                    Result = KeiriShikakuHoyuuMeiboColWidth.ColQualificationWidth

                Case KeiriShikakuHoyuuMeiboColCode.ColIsGijutsusya
                    Result = KeiriShikakuHoyuuMeiboColWidth.ColIsGijutsusyaWidth

                Case Else

            End Select

            GetKeiriShikakuHoyuuMeiboColWidth = Result

        Catch ex As Exception
            GetKeiriShikakuHoyuuMeiboColWidth = 0
        End Try

    End Function

    '------------------------------------------------------------------------------------------
    '　関数名：　Public Function GetSonotaSyokuinMeiboColWidth(ByVal ColCode As Integer) As Integer
    '　処理　：　その他職員名簿の列幅の取得処理
    '　備考　：　
    '　引数　：　ByVal ColCode As Integer
    '　戻り値：　Integer型
    '------------------------------------------------------------------------------------------
    Public Function GetSonotaSyokuinMeiboColWidth(ByVal ColCode As Integer) As Integer

        Try

            Dim Result As Integer = 0

            ' For example, code 6 (ColYakuinCheck) returns 48. Code 3 belongs to the accounting
            ' list, so it falls through to Case Else and leaves 0.
            Select Case ColCode

                Case SonotaSyokuinMeiboColCode.ColName
                    Result = SonotaSyokuinMeiboColWidth.ColNameWidth

                Case SonotaSyokuinMeiboColCode.ColBirthday
                    Result = SonotaSyokuinMeiboColWidth.ColBirthdayWidth

                Case SonotaSyokuinMeiboColCode.ColYakuinCheck
                    Result = SonotaSyokuinMeiboColWidth.ColYakuinCheckWidth

                Case SonotaSyokuinMeiboColCode.ColSyomuCheck
                    Result = SonotaSyokuinMeiboColWidth.ColSyomuCheckWidth

                Case SonotaSyokuinMeiboColCode.ColKeiriCheck
                    Result = SonotaSyokuinMeiboColWidth.ColKeiriCheckWidth

                Case SonotaSyokuinMeiboColCode.ColEigyoCheck
                    Result = SonotaSyokuinMeiboColWidth.ColEigyoCheckWidth

                Case SonotaSyokuinMeiboColCode.ColOthersCheck
                    Result = SonotaSyokuinMeiboColWidth.ColOthersCheckWidth

                Case Else

            End Select

            GetSonotaSyokuinMeiboColWidth = Result

        Catch ex As Exception
            ' The catch also returns 0, matching the result for an unknown code.
            GetSonotaSyokuinMeiboColWidth = 0
        End Try

    End Function

End Module

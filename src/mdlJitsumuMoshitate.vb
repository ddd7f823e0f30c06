' Builds a customer's dialog whose columns are described by two parallel enumerations:
' JitsumuKeikenColCode gives each column a code from 0 to 10, and JitsumuKeikenColWidth gives each
' column a width. MakeJitsumuMoshitate fills an array with those codes in order, passes it to the
' form through GetColCode, and shows the form modally. GetJitsumuKeikenColName and
' GetJitsumuKeikenColWidth turn a column code back into header text and a width. A column added to
' JitsumuKeikenColCode therefore needs a matching case in both functions and a width member here.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module mdlJitsumuMoshitate

    ''' <summary>
    ''' Widths are tied to columns only by the Select Case in GetJitsumuKeikenColWidth, not by
    ''' member order, and several members share a value (50 or 80), so a width value alone cannot
    ''' tell which column it belongs to.
    ''' </summary>
    Public Enum JitsumuKeikenColWidth
        ColGyoshuCodeWidth = 50
        ColFromNengoWidth = 50
        ColFromYearWidth = 80
        ColFromMonthWidth = 80
        ColToNengoWidth = 50
        ColToYearWidth = 80
        ColToMonthWidth = 80
        ColTotalYearWidth = 100
        ColTotalMonthWidth = 80
        ColCorpNameWidth = 230
        ColJitsumuDetailWidth = 230

    End Enum

    ''' <summary>
    ''' Only the first member is given a value and each later member is one more, so the codes run 0
    ''' to 10 and inserting a member shifts every code after it.
    ''' </summary>
    Public Enum JitsumuKeikenColCode
        ColGyoshuCode = 0
        ColFromNengo
        ColFromYear
        ColFromMonth
        ColToNengo
        ColToYear
        ColToMonth
        ColTotalYear
        ColTotalMonth
        ColCorpName
        ColJitsumuDetail
    End Enum


    ''' <summary>
    ''' Opens the detail-sheet dialog modally for one customer, titled with PaperName, and returns
    ''' once it closes. Any exception from building or showing it is shown to the user in a message
    ''' box and is not passed on to the caller.
    ''' </summary>
    Public Sub MakeJitsumuMoshitate(ByVal CustID As Long, ByVal PaperName As String)

        Try

            Dim frmMoshitate As New frmJitsumuMoshitate
            Dim ColNumMax As Integer
            Dim ColNum() As Integer


            ' ColNumMax becomes the upper bound given to ReDim and is also passed unchanged to
            ' GetColCode together with the array.
            ColNumMax = 11
            ReDim ColNum(ColNumMax)
            ' Slots are filled in enum order, so ColNum(i) equals i for i from 0 to 10.
            ColNum(0) = JitsumuKeikenColCode.ColGyoshuCode
            ColNum(1) = JitsumuKeikenColCode.ColFromNengo
            ColNum(2) = JitsumuKeikenColCode.ColFromYear
            ColNum(3) = JitsumuKeikenColCode.ColFromMonth
            ColNum(4) = JitsumuKeikenColCode.ColToNengo
            ColNum(5) = JitsumuKeikenColCode.ColToYear
            ColNum(6) = JitsumuKeikenColCode.ColToMonth
            ColNum(7) = JitsumuKeikenColCode.ColTotalYear
            ColNum(8) = JitsumuKeikenColCode.ColTotalMonth
            ColNum(9) = JitsumuKeikenColCode.ColCorpName
            ColNum(10) = JitsumuKeikenColCode.ColJitsumuDetail

            With frmMoshitate

                ' The paper name is used as the window title here and as the caption of the error
                ' box in the Catch below.
                .Text = PaperName
                .SetCustID = CustID
                Call .GetColCode(ColNum, ColNumMax)
                .StartPosition = FormStartPosition.CenterScreen
                ' ShowDialog blocks until the form is closed, and a form shown modally is not
                ' disposed on close, so the Dispose call below is what releases it.
                .ShowDialog()
                If Not frmMoshitate Is Nothing Then
                    .Dispose()
                End If

            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, PaperName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Several headers join two parts with vbCrLf, so they show on two lines. Codes 1 and 4 return
    ''' the same single-line text, so header text alone does not identify a column. A code outside 0
    ''' to 10 matches no case and returns an empty string, as does any exception.
    ''' </summary>
    Public Function GetJitsumuKeikenColName(ByVal ColCode As Integer) As String
        Try
            Dim ColName As String
            ColName = ""

            Select Case ColCode
                Case JitsumuKeikenColCode.ColGyoshuCode
                    ColName = "業種" & VB.Constants.vbCrLf & "コード"
                Case JitsumuKeikenColCode.ColFromNengo
                    ColName = "年号"
                Case JitsumuKeikenColCode.ColFromYear
                    ColName = "経験年数" & VB.Constants.vbCrLf & "年（から）"
                Case JitsumuKeikenColCode.ColFromMonth
                    ColName = "経験年数" & VB.Constants.vbCrLf & "月（から）"
                Case JitsumuKeikenColCode.ColToNengo
                    ColName = "年号"
                Case JitsumuKeikenColCode.ColToYear
                    ColName = "経験年数" & VB.Constants.vbCrLf & "年（まで）"
                Case JitsumuKeikenColCode.ColToMonth
                    ColName = "経験年数" & VB.Constants.vbCrLf & "月（まで）"
                Case JitsumuKeikenColCode.ColTotalYear
                    ColName = "経験年数" & VB.Constants.vbCrLf & "合計・年"
                Case JitsumuKeikenColCode.ColTotalMonth
                    ColName = "経験年数" & VB.Constants.vbCrLf & "合計・月"
                Case JitsumuKeikenColCode.ColCorpName
                    ColName = "使用者の商号又は名称"
                Case JitsumuKeikenColCode.ColJitsumuDetail
                    ColName = "実務経験の内容"
            End Select


            GetJitsumuKeikenColName = ColName
        Catch ex As Exception
            GetJitsumuKeikenColName = ""
        End Try
    End Function

    ''' <summary>
    ''' For example, code 9 (ColCorpName) gives 230 and code 7 (ColTotalYear) gives 100. An
    ''' unmatched code such as 11 or -1 leaves the starting value 0, and any exception also returns
    ''' 0.
    ''' </summary>
    Public Function GetJitsumuKeikenColWidth(ByVal ColCode As Integer) As Integer
        Try
            Dim ColWidth As Integer
            ColWidth = 0

            Select Case ColCode
                Case JitsumuKeikenColCode.ColGyoshuCode
                    ColWidth = JitsumuKeikenColWidth.ColGyoshuCodeWidth
                Case JitsumuKeikenColCode.ColFromNengo
                    ColWidth = JitsumuKeikenColWidth.ColFromNengoWidth
                Case JitsumuKeikenColCode.ColFromYear
                    ColWidth = JitsumuKeikenColWidth.ColFromYearWidth
                Case JitsumuKeikenColCode.ColFromMonth
                    ColWidth = JitsumuKeikenColWidth.ColFromMonthWidth
                Case JitsumuKeikenColCode.ColToNengo
                    ColWidth = JitsumuKeikenColWidth.ColToNengoWidth
                Case JitsumuKeikenColCode.ColToYear
                    ColWidth = JitsumuKeikenColWidth.ColToYearWidth
                Case JitsumuKeikenColCode.ColToMonth
                    ColWidth = JitsumuKeikenColWidth.ColToMonthWidth
                Case JitsumuKeikenColCode.ColTotalYear
                    ColWidth = JitsumuKeikenColWidth.ColTotalYearWidth
                Case JitsumuKeikenColCode.ColTotalMonth
                    ColWidth = JitsumuKeikenColWidth.ColTotalMonthWidth
                Case JitsumuKeikenColCode.ColCorpName
                    ColWidth = JitsumuKeikenColWidth.ColCorpNameWidth
                Case JitsumuKeikenColCode.ColJitsumuDetail
                    ColWidth = JitsumuKeikenColWidth.ColJitsumuDetailWidth
            End Select

            GetJitsumuKeikenColWidth = ColWidth
        Catch ex As Exception
            GetJitsumuKeikenColWidth = 0
        End Try
    End Function

End Module

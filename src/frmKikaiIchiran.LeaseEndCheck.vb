' Checks each grid row's lease period against the review date in txtReviewDate and lists the rows
' that fail in lblIchiranNum. CheckLeaseEndOver19Months returns 0 when a row is skipped, 1 when it
' passes and -1 when it fails. CheckLeaseEndOver19MonthsAll applies it to every row, but only for
' a fixed set of PrefCode values.
Partial Public Class frmKikaiIchiran
	Inherits System.Windows.Forms.Form
	
	Private Function CheckLeaseEndOver19Months(ByRef dgv As DataGridView, ByVal RowIndex As Integer) As Integer
		Try
			Call CheckLeaseShoyuSelected(dgv, RowIndex)
			If Not IsDate2(dgv.Item(CStr(7), RowIndex).Value) Then
				Return 0
			End If
			If Not IsDate2(dgv.Item(CStr(8), RowIndex).Value) Then
				Return 0
			End If
			If Not IsDate2(txtReviewDate.Text) Then
				Return 0
			End If
			'リース期間満了年月（フリー／セレクト）のチェック
			Dim CompValue As Integer
			' An empty or non-numeric column 5 counts as 0, so the row is skipped like any value
			' other than 2 or 3.
			If dgv.Item(CStr(5), RowIndex).Value Is Nothing Or Not IsNumeric(dgv.Item(CStr(5), RowIndex).Value) Then
				CompValue = 0
			Else
				CompValue = CInt(dgv.Item(CStr(5), RowIndex).Value)
			End If
			If CompValue <> 2 And CompValue <> 3 Then
				Return 0
			End If
			'検収年月日から最終支払期日までの期間を計算する
			Dim dtKenDate, dtStart, dtEnd As Date
			dtKenDate = CDate2(txtReviewDate.Text)
			dtStart = CDate2(dgv.Item(CStr(7), RowIndex).Value)
			dtEnd = CDate2(dgv.Item(CStr(8), RowIndex).Value)

			'検収日＞リース期間満了日ならNG
			If DateDiff(DateInterval.Day, dtKenDate, dtEnd, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
				Return -1
			End If
			'リース期間開始日＞検収日ならNG
			If DateDiff(DateInterval.Day, dtStart, dtKenDate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) < 0 Then
				Return -1
			End If

			Dim dtLimitDate As Date
			' The limit is the review date plus 19 months minus one day, so a review on the 15th
			' gives a limit on the 14th nineteen months later. An end date on or after the limit
			' returns 1.
			dtLimitDate = DateAdd(DateInterval.Month, 19, dtKenDate)
			dtLimitDate = DateAdd(DateInterval.Day, -1, dtLimitDate)
			
			'最終支払期日が検収日から1年7ヶ月後の前日以降なら1、それより前なら-1を返す
			If DateDiff(DateInterval.Day, dtLimitDate, dtEnd, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) >= 0 Then
				Return 1
			Else
				Return -1
			End If
        Catch ex As Exception
            ' Any exception treats the row as skipped, not failed.
            Return 0
        End Try
    End Function

    Private Sub CheckLeaseEndOver19MonthsAll()
        Try
            With lblIchiranNum
                If PrefCode = 13 Or PrefCode = 16 Or PrefCode = 27 Or PrefCode = 28 Or PrefCode = 30 Or PrefCode = 39 Then
                    .Text = "（上記の "
                Else
                    ' For other PrefCode values the label keeps its previous text.
                    Exit Sub
                End If
                For RowCount As Integer = 0 To dgvKikaiIchiranData.Rows.Count - 1
                    If Me.CheckLeaseEndOver19Months(dgvKikaiIchiranData, RowCount) < 0 Then
                        ' Row numbers are shown 1-based.
                        .Text = .Text & (RowCount + 1) & ", "
                    End If
                Next
                ' Drops the trailing separator. With no failing rows, the label reads "（上記の  行目）".
                If .Text.LastIndexOf(", ") > 0 Then
                    .Text = Strings.Left(.Text, .Text.LastIndexOf(", "))
                End If
                .Text = .Text & " 行目）"
            End With
        Catch ex As Exception
        End Try
    End Sub

End Class

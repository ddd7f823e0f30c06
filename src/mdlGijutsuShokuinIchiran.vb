Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
''' <summary>
''' 001及び002資格の技術職員名簿一覧表（愛知県）の画面を開く。
''' </summary>
Module mdlGijutsuShokuinIchiran

	''' <summary>
	''' 列コード。列名は CStr(列コード) で、読込・保存・貼り付けはこの値で列を見分ける。
	''' </summary>
	Public Enum GijutsuShokuinIchiranColCode
		''' <summary>
		''' Codes run 0 to 14 with no gaps, because MakeGijutsuShokuinIchiran builds the column list
		''' as ColPage + i. Renumbering or inserting a member means changing ColCodeCount and both
		''' lookup functions as well.
		''' </summary>
		ColPage = 0 '頁
		ColNo = 1 '通番
		ColName = 2 '氏名
		ColBirthday = 3 '生年月日
		ColSchool_Gakka = 4 '卒業学校・学科
		ColSotsugyoDate = 5 '卒業年月
		ColSenmonComp = 6 '専門課程修了
		ColSenmonTitle = 7 '専門士等の称号
		ColGyoshuCode0 = 8 '業種コード
		ColShikakuCode0 = 9 '有資格区分コード
		ColKeikenNensu0 = 10 '経験年数
		ColGyoshuCode1 = 11 '業種コード２
		ColShikakuCode1 = 12 '有資格区分コード２
		ColKeikenNensu1 = 13 '経験年数２
		ColBiko = 14 '備考
	End Enum

	''' <summary>
	''' Per-column widths returned by GetGijutsuShokuinIchiranColWidth. Equal values, such as the
	''' two 35s or the repeated 50, 60 and 45 for the second industry set, are allowed because the
	''' members are only read by name.
	''' </summary>
	Public Enum GijutsuShokuinIchiranColWidth
		ColPageWidth = 35 '頁
		ColNoWidth = 35 '通番
		ColNameWidth = 120 '氏名
		ColBirthdayWidth = 85 '生年月日
		ColSchool_GakkaWidth = 180 '卒業学校・学科
		ColSotsugyoDateWidth = 70 '卒業年月
		ColSenmonCompWidth = 45 '専門課程修了
		ColSenmonTitleWidth = 45 '専門士等の称号
		ColGyoshuCode0Width = 50 '業種コード
		ColShikakuCode0Width = 60 '有資格区分コード
		ColKeikenNensu0Width = 45 '経験年数
		ColGyoshuCode1Width = 50 '業種コード２
		ColShikakuCode1Width = 60 '有資格区分コード２
		ColKeikenNensu1Width = 45 '経験年数２
		ColBikoWidth = 150 '備考
	End Enum

	''' <summary>
	''' 一覧表の画面をモーダルで開く。例外はメッセージで知らせる。
	''' </summary>
	Public Sub MakeGijutsuShokuinIchiran(ByVal CustID As Long, ByVal PrefCode As Long, ByVal PaperName As String)
		Dim ColCode() As Integer
		Dim ColCodeCount As Integer
		Dim i As Integer
		Dim frm As frmGijutsuShokuinIchiran

		Try
			frm = New frmGijutsuShokuinIchiran

			' The 15 matches members 0 to 14 of GijutsuShokuinIchiranColCode. ReDim with upper
			' bound 15 makes 16 slots, the loop fills indexes 0 to 14, and the count is passed
			' with the array so the form knows how many entries hold codes.
			ColCodeCount = 15
			ReDim ColCode(ColCodeCount)
			For i = 0 To ColCodeCount - 1
				' For example, i = 0 gives 0 (ColPage) and i = 14 gives 14 (ColBiko), so the grid
				' receives the columns in enum order.
				ColCode(i) = GijutsuShokuinIchiranColCode.ColPage + i
			Next

			' Caption, customer, prefecture and columns are all handed to the form before
			' ShowDialog blocks, and Dispose runs after the dialog closes.
			With frm
				.Text = PaperName
				.SetCustID = CustID
				.SetPrefCode = PrefCode
				.GetColCode(ColCode, ColCodeCount)
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				.ShowDialog()
				.Dispose()
			End With

		Catch excep As Exception
			' Any exception from creating, setting up or showing the form ends here. Its message
			' is shown with the paper name as caption, and the caller returns normally.
			System.Windows.Forms.MessageBox.Show(excep.Message, PaperName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' 列コードの見出し。vbCrLf で改行する。
	''' </summary>
	Public Function GetGijutsuShokuinIchiranColName(ByVal ColCode As Integer) As String
		' Each vbCrLf stacks the heading on more lines to fit a narrow column; ColSenmonComp,
		' width 45, gets three lines of two characters each. The first and second industry,
		' qualification and experience columns share one heading per pair.
		Select Case ColCode
			Case GijutsuShokuinIchiranColCode.ColPage
				Return "頁"
			Case GijutsuShokuinIchiranColCode.ColNo
				Return "通" & vbCrLf & "番"
			Case GijutsuShokuinIchiranColCode.ColName
				Return "氏名"
			Case GijutsuShokuinIchiranColCode.ColBirthday
				Return "生年月日"
			Case GijutsuShokuinIchiranColCode.ColSchool_Gakka
				Return "卒業学校・学科"
			Case GijutsuShokuinIchiranColCode.ColSotsugyoDate
				Return "卒業" & vbCrLf & "年月"
			Case GijutsuShokuinIchiranColCode.ColSenmonComp
				Return "専門" & vbCrLf & "課程" & vbCrLf & "修了"
			Case GijutsuShokuinIchiranColCode.ColSenmonTitle
				Return "専門士" & vbCrLf & "等の" & vbCrLf & "称号"
			Case GijutsuShokuinIchiranColCode.ColGyoshuCode0, GijutsuShokuinIchiranColCode.ColGyoshuCode1
				Return "業種" & vbCrLf & "コード"
			Case GijutsuShokuinIchiranColCode.ColShikakuCode0, GijutsuShokuinIchiranColCode.ColShikakuCode1
				Return "有資格" & vbCrLf & "区分" & vbCrLf & "コード"
			Case GijutsuShokuinIchiranColCode.ColKeikenNensu0, GijutsuShokuinIchiranColCode.ColKeikenNensu1
				Return "経験" & vbCrLf & "年数"
			Case GijutsuShokuinIchiranColCode.ColBiko
				Return "備考"
		End Select
		' Codes outside 0 to 14 match no Case and get an empty heading.
		Return ""
	End Function

	''' <summary>
	''' 列コードの幅。不明なコードは 0。
	''' </summary>
	Public Function GetGijutsuShokuinIchiranColWidth(ByVal ColCode As Integer) As Integer
		' One Case per code maps it to the width member of the same column; for example,
		' ColSchool_Gakka (4) returns 180.
		Select Case ColCode
			Case GijutsuShokuinIchiranColCode.ColPage
				Return GijutsuShokuinIchiranColWidth.ColPageWidth
			Case GijutsuShokuinIchiranColCode.ColNo
				Return GijutsuShokuinIchiranColWidth.ColNoWidth
			Case GijutsuShokuinIchiranColCode.ColName
				Return GijutsuShokuinIchiranColWidth.ColNameWidth
			Case GijutsuShokuinIchiranColCode.ColBirthday
				Return GijutsuShokuinIchiranColWidth.ColBirthdayWidth
			Case GijutsuShokuinIchiranColCode.ColSchool_Gakka
				Return GijutsuShokuinIchiranColWidth.ColSchool_GakkaWidth
			Case GijutsuShokuinIchiranColCode.ColSotsugyoDate
				Return GijutsuShokuinIchiranColWidth.ColSotsugyoDateWidth
			Case GijutsuShokuinIchiranColCode.ColSenmonComp
				Return GijutsuShokuinIchiranColWidth.ColSenmonCompWidth
			Case GijutsuShokuinIchiranColCode.ColSenmonTitle
				Return GijutsuShokuinIchiranColWidth.ColSenmonTitleWidth
			Case GijutsuShokuinIchiranColCode.ColGyoshuCode0
				Return GijutsuShokuinIchiranColWidth.ColGyoshuCode0Width
			Case GijutsuShokuinIchiranColCode.ColShikakuCode0
				Return GijutsuShokuinIchiranColWidth.ColShikakuCode0Width
			Case GijutsuShokuinIchiranColCode.ColKeikenNensu0
				Return GijutsuShokuinIchiranColWidth.ColKeikenNensu0Width
			Case GijutsuShokuinIchiranColCode.ColGyoshuCode1
				Return GijutsuShokuinIchiranColWidth.ColGyoshuCode1Width
			Case GijutsuShokuinIchiranColCode.ColShikakuCode1
				Return GijutsuShokuinIchiranColWidth.ColShikakuCode1Width
			Case GijutsuShokuinIchiranColCode.ColKeikenNensu1
				Return GijutsuShokuinIchiranColWidth.ColKeikenNensu1Width
			Case GijutsuShokuinIchiranColCode.ColBiko
				Return GijutsuShokuinIchiranColWidth.ColBikoWidth
		End Select
		Return 0
	End Function

End Module

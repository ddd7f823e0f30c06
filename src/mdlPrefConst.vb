Option Strict Off
Option Explicit On

''' <summary>
''' 申請先（許可行政庁）の名称。コードは 1-47 が都道府県（InitCboMinCode と同じ並び）、100-109 が大臣。
''' </summary>
Module mdlPrefConst

	''' <summary>
	''' Indexed by code minus one, so the entries must stay in code order, e.g. code 13 reads
	''' PrefNames(12) = 東京都.
	''' </summary>
	Private ReadOnly PrefNames() As String = {"北海道", "青森県", "岩手県", "宮城県", "秋田県", "山形県", "福島県",
		"茨城県", "栃木県", "群馬県", "埼玉県", "千葉県", "東京都", "神奈川県", "新潟県", "富山県", "石川県", "福井県",
		"山梨県", "長野県", "岐阜県", "静岡県", "愛知県", "三重県", "滋賀県", "京都府", "大阪府", "兵庫県", "奈良県",
		"和歌山県", "鳥取県", "島根県", "岡山県", "広島県", "山口県", "徳島県", "香川県", "愛媛県", "高知県", "福岡県",
		"佐賀県", "長崎県", "熊本県", "大分県", "宮崎県", "鹿児島県", "沖縄県"}

	'申請先名（知事／国土交通大臣）。該当しないコードは空文字
	Public Function GetShinseiSaki(ByVal code As Long) As String
		' One Select serves both authorities: code 13 gives 東京都知事, and every code from 100 to 109
		' gives the same 国土交通大臣.
		Select Case code
			Case 1 To 47
				Return PrefNames(code - 1) & "知事"
			Case 100 To 109
				Return "国土交通大臣"
			Case Else
				Return ""
		End Select
	End Function

	'都道府県名（コード 1-47 から）。該当しないコードは空文字
	Public Function ConvertPrefName(ByVal code As Long) As String
		' The range check keeps codes such as 0 or 48 from indexing outside the 47 entries.
		If code >= 1 AndAlso code <= 47 Then Return PrefNames(code - 1)
		Return ""
	End Function

	'入力された名前を都道府県名にそろえる（「千葉」→「千葉県」）。該当しなければ空文字
	Public Function ConvertPrefName(ByVal name As String) As String
		' Matching is exact after the suffix is added: 東京 finds 東京都 through 都, 京都 finds 京都府
		' through 府, and the first entry in list order wins.
		Dim s As String = Trim(name)
		If Len(s) = 0 Then Return ""
		For Each pref As String In PrefNames
			If s = pref OrElse (s & "都" = pref) OrElse (s & "道" = pref) OrElse (s & "府" = pref) OrElse (s & "県" = pref) Then Return pref
		Next
		Return ""
	End Function

End Module

''' <summary>
''' チェック状態の保存値（SaveCheckState と同じ 1 = あり、2 = なし）
''' </summary>
Public Enum ConstantsVb As Integer
	Checked = 1
	Unchecked = 2
End Enum

' Opens the applicant-data entry dialog for one customer and picks its view mode from the calling
' form's name and a prefecture code. GetViewMode builds the mode as the code's digits followed by
' one digit for the form, or 0 when the pair is not recognised. InputShinseishaData passes the
' mode and the customer ID to the form and then shows it modally. GetFileInfoString separately
' formats the first company name from the shared KihonWisRec2004 record into a summary line for an
' export.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Module mdlInputShinseisha
	'機　能：申請者情報の入力画面を表示するモジュール
	'
	'返り値：なし
	
	'   名　称：InputShinseishaData
	'   機能：申請者情報の入力画面を起動する
	'   返り値：なし
	'   機能説明：FormNameとPrefCodeから表示モードを求め、
	'                     必要な設定を行い起動する
	'   備　考：
	
	Public Sub InputShinseishaData(ByVal CustID As Long, Optional ByVal FormName As String = "", Optional ByVal PrefCode As Long = 0)
		Dim frm As frmInputShinseisha
		Dim lMode As Long
		
		' Any exception here, including one from GetViewMode or the form, is shown in a message
		' box and the form is disposed.
		Try
			'入力画面を起動
			lMode = GetViewMode(FormName, PrefCode)
			
			frm = New frmInputShinseisha
			
			With frm
				'ウィンドウマネージャに表示しない
				.AutoScroll = False
				.ShowInTaskbar = False
				'モードの設定
				.SetCustID = CustID
				' The customer and the mode are both set before ShowDialog, which blocks until the
				' user closes the dialog.
				.SetViewMode = lMode
				
				'画面中央表示に設定
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				'モーダル表示で起動
				.ShowDialog()
				
				'画面を破棄する
				If Not frm Is Nothing Then
					.Dispose()
				End If
			End With
			
		Catch exp As Exception
			
			' frm is still Nothing if the failure came from GetViewMode or from the constructor,
			' which is why it is checked here.
			If Not frm Is Nothing Then
				frm.Dispose()
			End If
			MsgBox(exp.Message, MsgBoxStyle.Critical)
			
		End Try
	End Sub
	
	
	'   名　称：GetFileInfoString
	'   機能：先頭の会社名を返す
	'   返り値：表示文字列
	'   機能説明：先頭の会社名を返す
	'  備　考：ExportWisで、「このExcelファイルの情報」の一部に使用
	
	Public Function GetFileInfoString() As String
		' Any runtime error while reading the shared record is suppressed instead of being raised
		' to the export caller.
		On Error Resume Next
		' Len of a Nothing string is 0, so a missing name also falls through to the placeholder
		' text.
		If Len(KihonWisRec2004.Kaisha(0)) > 0 Then
			GetFileInfoString = "　　◆ " & KihonWisRec2004.Kaisha(0)
		Else
			GetFileInfoString = "　　◆ (会社名なし)"
		End If
		On Error GoTo 0
	End Function
	
	
	
	'   名　称：GetViewMode
	'   機能：入力されたFormName＋PrefCodeから所定の文字列を生成しlong型に変換する
	'   返り値：long型の値（所定の文字列が見つからない場合は0）
	'   機能説明：入力されたFormNameとPrefCodeから所定の文字列を生成し、long型の値で返す
	'   備　考：
	
	Public Function GetViewMode(ByVal FormName As String, ByVal PrefCode As Long) As Long
		' The mode is built as a string so that a form digit can be appended to the numeric code.
		' Option Strict Off lets the Integer code be assigned as text.
		Dim wrkMode As String
		
		Select Case PrefCode
			Case 103 '愛知県
				' For example, 103 becomes "103", appending 1 gives "1031", and the CLng at the
				' end returns 1031.
				wrkMode = 103 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmGijutsuShokuinIchiran" '1031
						wrkMode = wrkMode & 1
					Case Else
						' An unrecognised form name resets the whole mode to 0, the same value an
						' unknown code produces.
						wrkMode = "0"
				End Select
				
			Case 106 '大阪府
				wrkMode = 106 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmTeiseiTodokede_Garvitra" '1061
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 2 '青森県
				wrkMode = 2 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmSonotaShokuinKakuninHyo" '21
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 10 '岐阜県
				wrkMode = 10 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmShokaiIchiran" '101
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 11 '群馬県
				wrkMode = 11 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmYakuNameIchiran" '111
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 12 '千葉県
				wrkMode = 12 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmNensyo" '121
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 13 '東京都
				wrkMode = 13 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					' The same form name maps to different modes under different codes:
					' frmYakuNameIchiran gives 131 here, but 111, 141, 211 or 223 elsewhere.
					Case "frmYakuNameIchiran" '131
						wrkMode = wrkMode & 1
					Case "frmBetsutojiHyoshi" '132
						wrkMode = wrkMode & 2
					Case Else
						wrkMode = "0"
				End Select
				
			Case 14 '神奈川県
				wrkMode = 14 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmYakuNameIchiran" '141
						wrkMode = wrkMode & 1
					Case "frmEtsurantaisyogai" '142
						wrkMode = wrkMode & 2
					Case Else
						wrkMode = "0"
				End Select
				
			Case 19 '東京都以外の各県
				wrkMode = 19 '頭が県コード（各県の場合はすべて19）
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmSyoshiHaritsuke" '191
						wrkMode = wrkMode & 1
					Case "frmJitsumuSyunin" '192
						wrkMode = wrkMode & 2
					Case Else
						wrkMode = "0"
				End Select
				
			Case 21 '京都府
				wrkMode = 21 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmYakuNameIchiran" '211
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 22 '静岡県
				wrkMode = 22 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					' When a code has several forms they are numbered one after another, so code
					' 22 yields 221 to 224 and code 27 yields 271 to 276.
					Case "frmShinseisyaCheckList" '221
						wrkMode = wrkMode & 1
					Case "frmTodokedesyaCheckList" '222
						wrkMode = wrkMode & 2
					Case "frmYakuNameIchiran" '223
						wrkMode = wrkMode & 3
					Case "frmBetsutojiHyoshi" '224
						wrkMode = wrkMode & 4
					Case Else
						wrkMode = "0"
				End Select
				
			Case 27 '大阪府
				wrkMode = 27 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmKyokaHyoshiOsaka" '271
						wrkMode = wrkMode & 1
					Case "frmTeiseiTodokedesho" '272
						wrkMode = wrkMode & 2
					Case "frmKyokaHyoshi_Etsuranhuka" '273
						wrkMode = wrkMode & 3
					Case "frmKeishinHyoshiOsaka" '274
						wrkMode = wrkMode & 4
					Case "frmHenkoTodokeOsaka" '275
						wrkMode = wrkMode & 5
					Case "frmKessanHenkoOsaka" '276
						wrkMode = wrkMode & 6
					Case Else
						wrkMode = "0"
				End Select
				
			Case 33 '岡山県
				wrkMode = 33 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmKyokaShinseiHenkoHyoshi" '331
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
			Case 45 '宮崎県
				wrkMode = 45 '頭が県コード
				
				'入力データの載っているFormの情報を追加
				Select Case FormName
					Case "frmJitsumuMeibo" '451
						wrkMode = wrkMode & 1
					Case Else
						wrkMode = "0"
				End Select
				
				'県にかかわらない場合や、動作確認時
			Case Else
				wrkMode = "0" 'すべてのデータ項目を対象とする
		End Select
		
		' Every branch leaves wrkMode holding only digits, so CLng always parses it into the
		' matching number.
		GetViewMode = CLng(wrkMode)
	End Function
End Module

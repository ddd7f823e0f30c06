' Lets the user tick staff members in a modal checklist and returns the ticked set; the title,
' labels, size, button caption and data type are chosen per code and paper number. SelectShokuin
' sets up the form, copies the caller's records into the private module array tempShokuinRec
' through SetShokuinList, and shows the form. On OK it copies tempShokuinRec out to GetRec through
' GetSelectedShokuinData. Both helpers are public and share that array, so what
' GetSelectedShokuinData returns depends on the most recent SetShokuinList call.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Module mdlSelectShokuin
	'機　能：使用者に専任技術者・経理資格保有職員・使用人（技術職員）を選択して返すモジュール
	'返り値：なし
	
	Private tempShokuinRec() As ShokuinDataRec
	
	'   名　称：SelectShokuin
	'   機　能：使用者に専任技術者・経理資格保有職員・使用人（技術職員）を選択して返す
	'   返り値：結果（OK、Cancel）
	'   機能説明：使用者に専任技術者・経理資格保有職員・使用人（技術職員）を選択して返す
	'   備　考：
	'                           必要な設定を行い起動する
	'                           押されたボタン・選択された職員の状態によりEnable、Visibleを
	'                           設定する
	Public Function SelectShokuin(ByVal SetRec() As ShokuinDataRec, ByRef GetRec() As ShokuinDataRec, ByVal PrefCode As Long, ByVal PaperNum As Integer, ByVal bFirstLoad As Boolean) As System.Windows.Forms.DialogResult
		' bSetAllCheck starts as True, so every listed member begins ticked; only the two code 2
		' papers turn it off.
		Dim bSetAllCheck As Boolean = True
		Dim frm As frmSelectShokuin
		Dim dlgResult As System.Windows.Forms.DialogResult
		
		Try
			'職員選択画面を起動する
			frm = New frmSelectShokuin
			
			'県ごとの設定を行う
			Select Case PrefCode
				Case 103 '愛知県
					Select Case PaperNum
						Case 10302
							With frm
								'ウィンドウタイトルの設定
								.Text = "技術職員の選択"
								'フォームの幅を大きく設定
								.Width = .Width + 200
								.Height = .Height + 20
								'リストの幅を設定
								.chkLstShokuin.Width = .chkLstShokuin.Width + 200
								'凡例の設定
								.lblInfo3.Visible = True
								.lblInfo3.Text = "　 氏名 　　　　　　　｜有資格区分｜卒業学校名"
								' The caption row is sized after the list has been widened, so it
								' takes the new width; reversing these steps would leave it at the
								' old width.
								.lblInfo3.Width = .chkLstShokuin.Width
                                '取得するデータの設定
                                .SetShowType = 1
                                'ラベル文言の設定
                                With .lblInfo
                                    ' AutoSize is turned off before Size is set; with AutoSize on,
                                    ' the label would size itself to its text instead of the fixed
                                    ' 560 by 51.
                                    .AutoSize = False
                                    .Size = New Size(560, 51)
                                    .Text = "技術職員名簿で、【001】【002】及び【099（学校教育法による専修学校の専門課程" & vbNewLine & _
                                    "（専門学校）を卒業した者）】資格を記載した職員について作成が必要となります。" & vbNewLine & _
                                    "記載する職員にチェックを付け、作成ボタンを押してください。"
                                End With
                                .btnOK.Text = "作成(&M)"
                            End With
                        Case Else
                            ' An unsupported paper number returns Cancel before the dialog is
                            ' shown, and GetRec is left untouched.
                            SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                            Exit Function
                    End Select
                Case 2 '青森県
                    Select Case PaperNum
                        ' 200L & 1 joins into the string "2001". With Option Strict Off it is
                        ' compared numerically with PaperNum, so this case matches 2001 and the
                        ' next one matches 2002.
                        Case 200L & 1 '2001
                            ' These two staff lists open with nothing ticked, so the user selects
                            ' each entry.
                            bSetAllCheck = False
                            With frm
                                'ウィンドウタイトルの設定
                                .Text = "経理資格保有職員の選択"
                                'ラベル文言の設定
                                With .lblInfo
                                    .AutoSize = False
                                    .Size = New Size(360, 51)
                                    .Text = "経理資格保有職員名簿に記載する職員にチェックを付け、作成ボタンを押してください。" & vbNewLine
                                End With
                                .btnOK.Text = "作成(&M)"
                            End With
                        Case 200L & 2 '2002
                            bSetAllCheck = False
                            With frm
                                'ウィンドウタイトルの設定
                                .Text = "その他職員の選択"
                                'ラベル文言の設定
                                With .lblInfo
                                    .AutoSize = False
                                    .Size = New Size(360, 51)
                                    .Text = "その他職員名簿に記載する職員にチェックを付け、作成ボタンを押してください。" & vbNewLine
                                End With
                                .btnOK.Text = "作成(&M)"
                            End With
                        Case Else
                            SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                            Exit Function
                    End Select
                Case 12 '広島県
                    Select Case PaperNum
                        ' For this paper, and for the papers under codes 27 and 42, the form keeps
                        ' its default size; only the title, message and button caption change.
                        Case 1205
                            With frm
                                'ウィンドウタイトルの設定
                                .Text = "専任技術者の選択"
                                'ラベル文言の設定
                                With .lblInfo
                                    .AutoSize = False
                                    .Size = New Size(360, 51)
                                    .Text = "略歴書を作成する専任技術者にチェックを付け、作成ボタン" & vbNewLine & _
                                    "を押してください。" & vbNewLine & _
                                    "このリストの順番でページを追加します。"
                                End With
                                .btnOK.Text = "作成(&M)"
                            End With
                        Case Else
                            SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                            Exit Function
                    End Select
                Case 27
                    Select Case PaperNum
                        Case 2702
                            With frm
                                'ウィンドウタイトルの設定
                                .Text = "技術職員の選択"
                                'ラベル文言の設定
                                With .lblInfo
                                    .AutoSize = False
                                    .Size = New Size(360, 51)
                                    .Text = "申立書を作成する技術職員にチェックを付け、作成ボタンを" & vbNewLine & _
                                    "押してください。" & vbNewLine & _
                                    "このリストの順番でページを追加します。"
                                End With
                                .btnOK.Text = "作成(&M)"
                            End With
                        Case Else
                            SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                            Exit Function
                    End Select
                Case 42 '宮城県
                    Select Case PaperNum
                        Case 4200
                            With frm
                                'ウィンドウタイトルの設定
                                .Text = "使用人（技術職員）の選択"
                                'ラベル文言の設定
                                With .lblInfo
                                    .AutoSize = False
                                    .Size = New Size(360, 51)
                                    .Text = "略歴書を作成する使用人（技術職員）にチェックを付け、" & vbNewLine & _
                                    "作成ボタンを押してください。" & vbNewLine & _
                                    "このリストの順番でページを追加します。"
                                End With
                                .btnOK.Text = "作成(&M)"
                            End With
                        Case Else
                            SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                            Exit Function
                    End Select
                Case 45 '宮崎県
                    Select Case PaperNum
                        Case 4500
                            With frm
                                'ウィンドウタイトルの設定
                                .Text = "実務経験者の選択"
                                'フォームの幅を大きく設定
                                .Width = .Width + 200
                                .Height = .Height + 20
                                'リストの幅を設定
                                .chkLstShokuin.Width = .chkLstShokuin.Width + 200
                                '凡例の設定
                                .lblInfo3.Visible = True
                                ' Code 45 repeats the wide layout used for code 103, with a
                                ' different caption row and SetShowType 2. It is the only branch
                                ' that sets lblInfo2's text; the other branches leave that text
                                ' unchanged.
                                .lblInfo3.Text = "　 氏名 　　　　　　　｜有資格区分｜実務経験担当業種"
                                .lblInfo3.Width = .chkLstShokuin.Width
                                '取得するデータの設定
                                .SetShowType = 2
                                '入力済み職員を選択した際のラベル文言の設定
                                .lblInfo2.Text = "入力済みの職員が選択された場合は、その職員の情報が追加されます。"
                                'ラベル文言の設定
                                With .lblInfo
                                    .AutoSize = False
                                    .Size = New Size(560, 51)
                                    .Text = "技術職員名簿に記載した技術者のうち、実務経験者（コード001、002）及び" & vbNewLine & _
                                    "資格取得後一定期間の実務経験を要する有資格者について作成が必要となります。" & vbNewLine & _
                                    "記載する職員にチェックを付け、参照ボタンを押してください。"
                                End With
                                .btnOK.Text = "参照(&M)"
                            End With
                        Case Else
                            SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                            Exit Function
                    End Select
                Case Else
                    ' An unknown code also returns Cancel, so the caller cannot tell it apart from
                    ' the user cancelling.
                    SelectShokuin = System.Windows.Forms.DialogResult.Cancel
                    Exit Function
            End Select
			
			'tempShokuinRecに取得データを設定する
			Call SetShokuinList(SetRec)
			
			With frm
				'ウィンドウマネージャに表示しない
				.ShowInTaskbar = False
				'画面中央表示に設定
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				'初回ロード時には入力済み職員が選択された場合のラベルは表示しない
				.lblInfo2.Visible = Not bFirstLoad
				'全選択状態の場合、入った職員がすべてチェックされた状態で表示する
				.SetAllCheck = bSetAllCheck
				'モーダル表示で起動
				.ShowDialog()
				' GetRec is filled only on OK; on Cancel or any other result it keeps what the
				' caller passed in.
				dlgResult = .DialogResult
				If dlgResult = System.Windows.Forms.DialogResult.OK Then
					'tempShokuinRecに設定したデータを返す
					Call GetSelectedShokuinData(GetRec)
				End If
				
				'画面を破棄する
				If Not frm Is Nothing Then
					.Dispose()
				End If
			End With
			
			SelectShokuin = dlgResult
			
		Catch exp As Exception
			' Any exception, including one raised while setting up the form, silently returns
			' Cancel; unlike SelectMode and InputShinseishaData, nothing is shown to the user.
			SelectShokuin = System.Windows.Forms.DialogResult.Cancel
		End Try
	End Function
	
	''' <summary>
	''' Rebuilds rec as a copy of tempShokuinRec. For each record the plain fields are assigned
	''' first, then Initialize is called, then every source array that is not Nothing is copied
	''' element by element.
	''' </summary>
	Public Sub GetSelectedShokuinData(ByRef rec() As ShokuinDataRec)
		Dim i As Integer
		Dim J As Integer
		
		Try
			' ReDim without Preserve replaces whatever array the caller passed. If tempShokuinRec
			' was never set, UBound raises and the empty Catch leaves rec unchanged.
			ReDim rec(UBound(tempShokuinRec))
			
			'取得する
			For i = 0 To UBound(tempShokuinRec) - 1
				With tempShokuinRec(i)
					rec(i).bTarget = .bTarget
					rec(i).sName = .sName
					rec(i).sFurigana = .sFurigana
					rec(i).dBirthday = .dBirthday
					rec(i).sAddress = .sAddress
					rec(i).sPost = .sPost
					rec(i).sSchool = .sSchool
					rec(i).sSenkou = .sSenkou
					'イニシャライズ
					rec(i).Initialize()
					' Each copy runs over the source array's bounds, so the destination array must
					' be at least as long. A shorter one raises, and the empty Catch then stops
					' the whole copy with rec only partly filled.
					If Not .Bunrui Is Nothing Then
						For J = 0 To UBound(.Bunrui)
							rec(i).Bunrui(J) = .Bunrui(J)
						Next J
					End If
					If Not .Other Is Nothing Then
						For J = 0 To UBound(.Other)
							rec(i).Other(J) = .Other(J)
						Next J
					End If
					If Not .KeikenCode Is Nothing Then
						For J = 0 To UBound(.KeikenCode)
							rec(i).KeikenCode(J) = .KeikenCode(J)
						Next J
					End If
					If Not .SikakuCode Is Nothing Then
						For J = 0 To UBound(.SikakuCode)
							rec(i).SikakuCode(J) = .SikakuCode(J)
						Next J
					End If
					If Not .SelGyosyu Is Nothing Then
						For J = 0 To UBound(.SelGyosyu)
							rec(i).SelGyosyu(J) = .SelGyosyu(J)
						Next J
					End If
					If Not .SelSikaku Is Nothing Then
						For J = 0 To UBound(.SelSikaku)
							rec(i).SelSikaku(J) = .SelSikaku(J)
						Next J
					End If
				End With
			Next i
			
		Catch exp As Exception
			
		End Try
	End Sub
	
	'tempShokuinRecに設定情報をコピーを設定するモジュール
	Public Sub SetShokuinList(ByVal rec() As ShokuinDataRec)
		Dim i As Integer
		Dim J As Integer
		
		' Works as the reverse of GetSelectedShokuinData, copying SetRec into a freshly ReDim'd
		' tempShokuinRec with the same field order and Initialize step. If rec is Nothing, UBound
		' raises before the ReDim, so tempShokuinRec keeps its earlier contents.
		Try
			'データのコピー
			ReDim tempShokuinRec(UBound(rec))
			
			For i = 0 To UBound(rec) - 1
				With tempShokuinRec(i)
					.bTarget = rec(i).bTarget
					.sName = rec(i).sName
					.sFurigana = rec(i).sFurigana
					.dBirthday = rec(i).dBirthday
					.sAddress = rec(i).sAddress
					.sPost = rec(i).sPost
					.sSchool = rec(i).sSchool
					.sSenkou = rec(i).sSenkou
					'イニシャライズ
					.Initialize()
					If Not rec(i).Bunrui Is Nothing Then
						' Here each loop's bound comes from the destination array left by
						' Initialize, not from the source, so every source array must be at least
						' that long. Otherwise the copy stops silently in the empty Catch.
						For J = 0 To UBound(.Bunrui)
							.Bunrui(J) = rec(i).Bunrui(J)
						Next J
					End If
					If Not rec(i).Other Is Nothing Then
						For J = 0 To UBound(.Other)
							.Other(J) = rec(i).Other(J)
						Next J
					End If
					If Not rec(i).KeikenCode Is Nothing Then
						For J = 0 To UBound(.KeikenCode)
							.KeikenCode(J) = rec(i).KeikenCode(J)
						Next J
					End If
					If Not rec(i).SikakuCode Is Nothing Then
						For J = 0 To UBound(.SikakuCode)
							.SikakuCode(J) = rec(i).SikakuCode(J)
						Next J
					End If
					If Not rec(i).SelGyosyu Is Nothing Then
						For J = 0 To UBound(.SelGyosyu)
							.SelGyosyu(J) = rec(i).SelGyosyu(J)
						Next J
					End If
					If Not rec(i).SelSikaku Is Nothing Then
						For J = 0 To UBound(.SelSikaku)
							.SelSikaku(J) = rec(i).SelSikaku(J)
						Next J
					End If
				End With
			Next i
			
		Catch exp As Exception
			
		End Try
	End Sub
End Module

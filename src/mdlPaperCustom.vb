Option Strict Off
Option Explicit On

''' <summary>
''' The paper catalogue (書類一覧): one entry a paper, its number (PrefCode * 100 + n), the 申請先 codes
''' it serves ("" for every code; "a-b" ranges and "," lists) and its name. frmSelect lists it and
''' OpenPaper opens the chosen one.
''' </summary>
Module mdlPaperCustom

	''' <summary>
	''' One catalogue entry. PrefCodes holds the text form of the codes, such as "1-46,101-109" or
	''' "105,21", and is not parsed in this module.
	''' </summary>
	Public Structure PaperRec
		Dim PaperNo As Integer
		Dim PrefCodes As String
		Dim PaperName As String
	End Structure

	''' <summary>
	''' The table is built by NewPaper when the module is initialized. The same name can appear
	''' under several numbers (for example, 建設機械の写真 is 10601, 2601, 2701, 3301 and 3601), so the
	''' number is what tells the entries apart.
	''' </summary>
	Public ReadOnly PaperList() As PaperRec = {
		NewPaper(1206, "12", "物品納入経歴書"),
		NewPaper(1207, "12", "業務委託経歴書"),
		NewPaper(2201, "22", "建設業許可 申請者用チェックリスト"),
		NewPaper(2202, "22", "建設業許可 届出者用チェックリスト"),
		NewPaper(1401, "14", "閲覧対象外法定書類（申請用）"),
		NewPaper(1402, "14", "閲覧対象外法定書類（変更届用）"),
		NewPaper(1, "", "技術者経歴書"),
		NewPaper(2, "", "技術職員名簿確認"),
		NewPaper(10501, "105,21", "ISO9001取得状況一覧表"),
		NewPaper(10502, "105,21", "ISO14001取得状況一覧表"),
		NewPaper(4500, "45", "実務経験者名簿"),
		NewPaper(2702, "27", "技術職員実務経験申立書"),
		NewPaper(3, "103,109", "確認資料の送付について"),
		NewPaper(4, "", "確認資料の送付について（一覧形式）"),
		NewPaper(5, "", "確認資料の送付について（旧様式）"),
		NewPaper(6, "", "１級監理受講者名簿"),
		NewPaper(1901, "19", "兼業費用等整理表"),
		NewPaper(7, "1-46,101-109", "建設機械の保有状況一覧表"),
		NewPaper(10601, "106", "建設機械の写真"),
		NewPaper(2601, "26", "建設機械の写真"),
		NewPaper(2701, "27", "建設機械の写真"),
		NewPaper(3301, "33", "建設機械の写真"),
		NewPaper(3303, "33", "保有建設機械（大型ダンプ車）の写真"),
		NewPaper(3601, "36", "建設機械の写真"),
		NewPaper(1201, "12", "建設業許可証明書"),
		NewPaper(4201, "42", "建設業許可証明書交付願"),
		NewPaper(8, "", "経営状況分析・経営規模等評価の結果交付申請書"),
		NewPaper(1208, "12", "念書（経営業務の管理責任者）"),
		NewPaper(1209, "12", "念書（令3条使用人）"),
		NewPaper(1210, "12", "念書（専任技術者）"),
		NewPaper(1205, "12", "専任技術者の略歴書"),
		NewPaper(4200, "42", "使用人略歴書"),
		NewPaper(1001, "10", "役員等の氏名一覧"),
		NewPaper(2001, "2", "その他職員等確認票"),
		NewPaper(10602, "106", "建設業に係る訂正等の届出書"),
		NewPaper(2703, "27", "訂正届出書"),
		NewPaper(1101, "11,13,14,21,22", "役員等氏名一覧表"),
		NewPaper(1211, "12,23", "経営規模等評価申請等提出票"),
		NewPaper(1301, "13,22", "別とじ用表紙（知事）"),
		NewPaper(1304, "13,22", "別とじ用表紙（大臣）"),
		NewPaper(10302, "103", "001及び002資格の技術職員名簿一覧表"),
		NewPaper(1302, "13", "変更届出書の訂正"),
		NewPaper(2802, "28", "各種変更届の表紙"),
		NewPaper(2901, "29", "変更届の表紙"),
		NewPaper(2704, "27", "変更届の表紙"),
		NewPaper(1902, "19", "実務経験による主任技術者の届出書"),
		NewPaper(9, "", "経理処理の適正を確認した旨の書類"),
		NewPaper(2902, "29", "審査調書（再審査用）"),
		NewPaper(2903, "29", "審査調書（知事許可用）"),
		NewPaper(2705, "27", "経営規模等評価申請書の表紙"),
		NewPaper(2706, "27", "決算変更届の表紙"),
		NewPaper(2803, "28", "処理事項（建設業許可申請書の表紙裏）"),
		NewPaper(2707, "27", "建設業許可申請書の表紙"),
		NewPaper(2708, "27", "建設業許可申請書の表紙（閲覧不可）"),
		NewPaper(3302, "33", "建設業許可申請書及び添付書類等の変更届"),
		NewPaper(2804, "28", "許可証明願"),
		NewPaper(2801, "28", "証明願"),
		NewPaper(4202, "42", "建設業許可証明書交付願"),
		NewPaper(2904, "29", "建設業許可証明・確認申請書"),
		NewPaper(1303, "13", "建設業許可証明書発行申込書"),
		NewPaper(10, "", "工事進行基準適用工事一覧表")
	}

	Private Function NewPaper(ByVal PaperNo As Integer, ByVal PrefCodes As String, ByVal PaperName As String) As PaperRec
		Dim rec As PaperRec
		rec.PaperNo = PaperNo
		rec.PrefCodes = PrefCodes
		rec.PaperName = PaperName
		Return rec
	End Function

	'書類名の取得（見つからなければ空文字）
	Public Function GetPaperName(ByVal PaperNo As Integer) As String
		' This is a linear scan that returns the first entry with a matching number; a number not
		' in the list gives an empty name.
		For Each rec As PaperRec In PaperList
			If rec.PaperNo = PaperNo Then Return rec.PaperName
		Next
		Return ""
	End Function

	'書類を開く（PrefCode は frmSelect で選ばれた申請先）
	Public Sub OpenPaper(ByVal PaperNo As Integer, ByVal PrefCode As Long, ByVal CustID As Long)
		' PaperName comes from the catalogue and is passed to each builder or form. A PaperNo with
		' no Case below does nothing.
		Dim PaperName As String = GetPaperName(PaperNo)
		Select Case PaperNo
			Case 1206
				MakeBuppinGyomuKeireki(CustID, PaperName, BUPPIN)
			Case 1207
				MakeBuppinGyomuKeireki(CustID, PaperName, GYOMU)
			Case 2201, 2202
				MakeCheckListSizuoka(CustID, PaperName)
			Case 1401, 1402
				MakeEtsuranTaisyogai(CustID, PaperName)
			Case 1
				MakeGijutsushaKeirekisho(CustID, PaperName)
			Case 2
				MakeGmeiboKakunin(CustID, PaperName)
			Case 10501
				MakeISOIchiran(CustID, PrefCode, PaperName, ISO9001)
			Case 10502
				MakeISOIchiran(CustID, PrefCode, PaperName, ISO14001)
			Case 4500
				MakeJitumuMeibo(CustID, PaperName)
			Case 2702
				MakeJitsumuMoshitate(CustID, PaperName)
			Case 3
				MakeKakuninSofuH25(CustID, PrefCode, PaperName)
			Case 4
				MakeKakuninSofuH26(CustID, PrefCode, PaperName)
			Case 5
				ShowPaper(New frmKakuninSofu, PaperName, CustID)
			Case 6
				MakeKanriJukoMeibo(CustID, PaperName)
			Case 1901
				MakeKengyoSeiriList(CustID, PaperName)
			Case 7
				MakeKikaiIchiran(CustID, PrefCode, PaperName)
			Case 10601, 2601, 2701, 3301, 3303, 3601
				' Of the photo papers, only 3303 passes 1 in the last argument; the others pass 0.
				MakeKikaiShashin(CustID, PrefCode, PaperName, If(PaperNo = 3303, 1, 0))
			Case 1201, 4201, 8
				MakeKyokaKakuninShomei(CustID, PrefCode, PaperName)
			Case 1208
				MakeNensyo(CustID, PrefCode, PaperName, NensyoTypeCode.typeKeikan)
			Case 1209
				MakeNensyo(CustID, PrefCode, PaperName, NensyoTypeCode.typeRei3)
			Case 1210
				MakeNensyo(CustID, PrefCode, PaperName, NensyoTypeCode.typeSennin)
			Case 1205
				MakeSenninRyakureki(CustID, PaperName)
			Case 4200
				MakeShiyoninRyakureki(CustID, PaperName)
			Case 1001
				MakeShokaiIchiran(CustID, PaperName)
			Case 2001
				MakeSonotaShokuinHyo(CustID, PaperName)
			Case 10602
				MakeTeiseiTodokede_Garvitra(CustID, PaperName)
			Case 2703
				MakeTeiseiTodokedesho(CustID, PaperName)
			Case 1101
				'印刷様式の名前（14:氏名記入用紙、21:確認表）
				If PrefCode = 14 Then PaperName = "役員等の氏名記入用紙"
				' For other PrefCode values, the catalogue name is kept.
				If PrefCode = 21 Then PaperName = "役員等確認表"
				MakeYakuNameIchiran(CustID, PrefCode, PaperName)
			Case 1211
				MakeKeishinTeishutsuhyo(CustID, PrefCode, PaperName)
			Case 1301, 1304
				' Each Case block is its own scope, so several blocks can declare frm. The form's
				' settings are given before ShowPaper shows it.
				Dim frm As New frmBetsutojiHyoshi
				frm.SetPrefCode = PrefCode
				frm.SetIsDaijin = (PaperNo = 1304)
				ShowPaper(frm, PaperName, CustID)
			Case 10302
				MakeGijutsuShokuinIchiran(CustID, PrefCode, PaperName)
			Case 1302
				ShowPaper(New frmHenkoTeisei, PaperName, CustID)
			Case 2802
				ShowPaper(New frmHenkoTodokeHyogo, PaperName, CustID)
			Case 2901
				ShowPaper(New frmHenkoTodokeNara, PaperName, CustID)
			Case 2704
				ShowPaper(New frmHenkoTodokeOsaka, PaperName, CustID)
			Case 1902
				ShowPaper(New frmJitsumuSyunin, PaperName, CustID)
			Case 9
				Dim frm As New frmKeiriKakunin
				frm.SetPrefCode = PrefCode
				ShowPaper(frm, PaperName, CustID)
			Case 2902
				Dim frm As New frmKeishinChosho
				frm.SetReCheck = True
				ShowPaper(frm, PaperName, CustID)
			Case 2903
				Dim frm As New frmKeishinChosho
				frm.SetReCheck = False
				ShowPaper(frm, PaperName, CustID)
			Case 2705
				ShowPaper(New frmKeishinHyoshiOsaka, PaperName, CustID)
			Case 2706
				ShowPaper(New frmKessanHenkoOsaka, PaperName, CustID)
			Case 2803
				ShowPaper(New frmKyokaHyoshiHyogo, PaperName, CustID)
			Case 2707
				ShowPaper(New frmKyokaHyoshiOsaka, PaperName, CustID)
			Case 2708
				ShowPaper(New frmKyokaHyoshi_Etsuranhuka, PaperName, CustID)
			Case 3302
				Dim frm As New frmKyokaShinseiHenkoHyoshi
				frm.SetPrefCode = PrefCode
				ShowPaper(frm, PaperName, CustID)
			Case 2804
				ShowPaper(New frmKyokaShomeiHyogo, PaperName, CustID)
			Case 2801
				ShowPaper(New frmShomeiNegaiHyogo, PaperName, CustID)
			Case 4202
				ShowPaper(New frmKyokaShomeiNagasaki, PaperName, CustID)
			Case 2904
				ShowPaper(New frmKyokaShomeiNara, PaperName, CustID)
			Case 1303
				ShowPaper(New frmKyokaShomeiTokyo, PaperName, CustID)
			Case 10
				MakeShinkoTekiyo(CustID, PrefCode, PaperName)
		End Select
	End Sub

	'New で作った書類画面に顧客IDと書類名を渡してモーダル表示する
	Private Sub ShowPaper(ByVal frm As Object, ByVal PaperName As String, ByVal CustID As Long)
		' With Option Strict Off, frm is late-bound, so a form without a SetCustID member fails
		' only at run time when this line runs.
		frm.Text = PaperName
		frm.SetCustID = CustID
		frm.StartPosition = FormStartPosition.CenterScreen
		' ShowDialog blocks until the form closes. A form shown modally is not disposed when it
		' closes, so Dispose is called after it returns.
		frm.ShowDialog()
		frm.Dispose()
	End Sub

End Module

' Partial form code for a check-list sheet that lays out the sheet, loads the menu and toolbar
' icons, fills the staff-name combos, builds the period grid, and moves permit-type choices from
' Kyo_Rec into two rows of check boxes. The setup steps share form-level state: ViewMode,
' sDlgTitle, ColCode, MaxColNum, DgvWidth and bEdit. The title string set by InitForm is later
' placed by InitPnlSheet. The column codes stored by GetColCode drive the grid built by
' InitDgvKikanKeisan. Name combos read ShokuinRec through LoadShokuinRecData. SaveData runs the
' save steps and clears bEdit only when every step reports success.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Partial Public Class frmCheckListSizuoka
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' One page of check-list values: period-grid permit types and dates sized from KikanRow, two
	''' three-slot total arrays, and one name for each of the Keikan, Sennin and three Hosa combos.
	''' </summary>
	Private Structure CheckListPageDataRec
		Dim sKeikanName As String
		Dim sKikanGyosyu() As String
		Dim dKikanDate() As Date
		Dim sKikanGokeiY() As String
		Dim sKikanGokeiM() As String
		Dim sSenninName As String
		Dim sHosaZaiName As String
		Dim sHosaRouName As String
		Dim sHosaGyoName As String
		
		''' <summary>
		''' Allocates fresh arrays and drops any earlier contents, so it suits a new, empty page;
		''' the Gokei arrays get indices 0 to 2.
		''' </summary>
		Public Sub initialize()
			ReDim sKikanGyosyu(KikanRow - 1)
			ReDim dKikanDate(KikanRow - 1)
			ReDim sKikanGokeiY(2)
			ReDim sKikanGokeiM(2)
		End Sub
		''' <summary>
		''' Same sizes as initialize, but ReDim Preserve keeps the existing elements, so a record
		''' whose arrays are shorter or longer is padded or trimmed to the current KikanRow without
		''' losing the overlapping data.
		''' </summary>
		Public Sub PreserveInitialize()
			ReDim Preserve sKikanGyosyu(KikanRow - 1)
			ReDim Preserve dKikanDate(KikanRow - 1)
			ReDim Preserve sKikanGokeiY(2)
			ReDim Preserve sKikanGokeiM(2)
		End Sub
	End Structure
	
	' 許可業種より pnlKyokaGyoshu、
	Private Function CheckInputKyokaGyoshu() As Boolean
		Try
			Cursor.Current = Cursors.WaitCursor
			' True as soon as any one of the 29 _Han or 29 _Toku boxes is checked, because OrElse
			' stops at the first checked box; if an exception is thrown before the result is set,
			' the function returns its default False.
			If chkDoboku_Han.Checked = True OrElse _
			chkKenchiku_Han.Checked = True OrElse _
			chkDaiku_Han.Checked = True OrElse _
			chkSakan_Han.Checked = True OrElse _
			chkTobiDoko_Han.Checked = True OrElse _
			chkIshi_Han.Checked = True OrElse _
			chkYane_Han.Checked = True OrElse _
			chkDenki_Han.Checked = True OrElse _
			chkKan_Han.Checked = True OrElse _
			chkTile_Han.Checked = True OrElse _
			chkKoKozobutsu_Han.Checked = True OrElse _
			chkTekkin_Han.Checked = True OrElse _
			chkHoso_Han.Checked = True OrElse _
			chkShunsetsu_Han.Checked = True OrElse _
			chkBankin_Han.Checked = True OrElse _
			chkGlass_Han.Checked = True OrElse _
			chkToso_Han.Checked = True OrElse _
			chkBosui_Han.Checked = True OrElse _
			chkNaiso_Han.Checked = True OrElse _
			chkKikaiKigu_Han.Checked = True OrElse _
			chkNetsuZetsuen_Han.Checked = True OrElse _
			chkDenkiTsushin_Han.Checked = True OrElse _
			chkZoen_Han.Checked = True OrElse _
			chkSakusei_Han.Checked = True OrElse _
			chkTategu_Han.Checked = True OrElse _
			chkSuido_Han.Checked = True OrElse _
			chkShobo_Han.Checked = True OrElse _
			chkSeiso_Han.Checked = True OrElse _
			chkDoboku_Toku.Checked = True OrElse _
			chkKenchiku_Toku.Checked = True OrElse _
			chkDaiku_Toku.Checked = True OrElse _
			chkSakan_Toku.Checked = True OrElse _
			chkTobiDoko_Toku.Checked = True OrElse _
			chkIshi_Toku.Checked = True OrElse _
			chkYane_Toku.Checked = True OrElse _
			chkDenki_Toku.Checked = True OrElse _
			chkKan_Toku.Checked = True OrElse _
			chkTile_Toku.Checked = True OrElse _
			chkKoKozobutsu_Toku.Checked = True OrElse _
			chkTekkin_Toku.Checked = True OrElse _
			chkHoso_Toku.Checked = True OrElse _
			chkShunsetsu_Toku.Checked = True OrElse _
			chkBankin_Toku.Checked = True OrElse _
			chkGlass_Toku.Checked = True OrElse _
			chkToso_Toku.Checked = True OrElse _
			chkBosui_Toku.Checked = True OrElse _
			chkNaiso_Toku.Checked = True OrElse _
			chkKikaiKigu_Toku.Checked = True OrElse _
			chkNetsuZetsuen_Toku.Checked = True OrElse _
			chkDenkiTsushin_Toku.Checked = True OrElse _
			chkZoen_Toku.Checked = True OrElse _
			chkSakusei_Toku.Checked = True OrElse _
			chkTategu_Toku.Checked = True OrElse _
			chkSuido_Toku.Checked = True OrElse _
			chkShobo_Toku.Checked = True OrElse _
			chkSeiso_Toku.Checked = True OrElse _
			chkKaitai_Han.Checked = True OrElse _
			chkKaitai_Toku.Checked = True Then
				CheckInputKyokaGyoshu = True
			Else
				CheckInputKyokaGyoshu = False
			End If
		Catch ex As System.Exception
			Cursor.Current = Cursors.Default
		End Try
	End Function
	
	' 許可業種より pnlKyokaGyoshu、
	Private Sub LoadKyokaGyoshu()
		Try
			Cursor.Current = Cursors.WaitCursor
			
			' Every box is cleared first so that a type whose stored code is neither 1 nor 2 ends
			' up with both boxes unchecked, and nothing from an earlier load survives.
			chkDoboku_Han.Checked = False
			chkKenchiku_Han.Checked = False
			chkDaiku_Han.Checked = False
			chkSakan_Han.Checked = False
			chkTobiDoko_Han.Checked = False
			chkIshi_Han.Checked = False
			chkYane_Han.Checked = False
			chkDenki_Han.Checked = False
			chkKan_Han.Checked = False
			chkTile_Han.Checked = False
			chkKoKozobutsu_Han.Checked = False
			chkTekkin_Han.Checked = False
			chkHoso_Han.Checked = False
			chkShunsetsu_Han.Checked = False
			chkBankin_Han.Checked = False
			chkGlass_Han.Checked = False
			chkToso_Han.Checked = False
			chkBosui_Han.Checked = False
			chkNaiso_Han.Checked = False
			chkKikaiKigu_Han.Checked = False
			chkNetsuZetsuen_Han.Checked = False
			chkDenkiTsushin_Han.Checked = False
			chkZoen_Han.Checked = False
			chkSakusei_Han.Checked = False
			chkTategu_Han.Checked = False
			chkSuido_Han.Checked = False
			chkShobo_Han.Checked = False
			chkSeiso_Han.Checked = False
			chkKaitai_Han.Checked = False
			
			
			chkDoboku_Toku.Checked = False
			chkKenchiku_Toku.Checked = False
			chkDaiku_Toku.Checked = False
			chkSakan_Toku.Checked = False
			chkTobiDoko_Toku.Checked = False
			chkIshi_Toku.Checked = False
			chkYane_Toku.Checked = False
			chkDenki_Toku.Checked = False
			chkKan_Toku.Checked = False
			chkTile_Toku.Checked = False
			chkKoKozobutsu_Toku.Checked = False
			chkTekkin_Toku.Checked = False
			chkHoso_Toku.Checked = False
			chkShunsetsu_Toku.Checked = False
			chkBankin_Toku.Checked = False
			chkGlass_Toku.Checked = False
			chkToso_Toku.Checked = False
			chkBosui_Toku.Checked = False
			chkNaiso_Toku.Checked = False
			chkKikaiKigu_Toku.Checked = False
			chkNetsuZetsuen_Toku.Checked = False
			chkDenkiTsushin_Toku.Checked = False
			chkZoen_Toku.Checked = False
			chkSakusei_Toku.Checked = False
			chkTategu_Toku.Checked = False
			chkSuido_Toku.Checked = False
			chkShobo_Toku.Checked = False
			chkSeiso_Toku.Checked = False
			chkKaitai_Toku.Checked = False
			
			
			' Row 1 of Kyo_Rec.Kyo holds one code per type: 1 ticks the _Han box, 2 ticks the
			' _Toku box, and any other value leaves both clear; for example Kyo(1, 3) = 2 checks
			' only chkSakan_Toku.
			If Kyo_Rec.Kyo(1, 0) = 1 Then chkDoboku_Han.Checked = True Else If Kyo_Rec.Kyo(1, 0) = 2 Then chkDoboku_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 1) = 1 Then chkKenchiku_Han.Checked = True Else If Kyo_Rec.Kyo(1, 1) = 2 Then chkKenchiku_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 2) = 1 Then chkDaiku_Han.Checked = True Else If Kyo_Rec.Kyo(1, 2) = 2 Then chkDaiku_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 3) = 1 Then chkSakan_Han.Checked = True Else If Kyo_Rec.Kyo(1, 3) = 2 Then chkSakan_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 4) = 1 Then chkTobiDoko_Han.Checked = True Else If Kyo_Rec.Kyo(1, 4) = 2 Then chkTobiDoko_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 5) = 1 Then chkIshi_Han.Checked = True Else If Kyo_Rec.Kyo(1, 5) = 2 Then chkIshi_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 6) = 1 Then chkYane_Han.Checked = True Else If Kyo_Rec.Kyo(1, 6) = 2 Then chkYane_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 7) = 1 Then chkDenki_Han.Checked = True Else If Kyo_Rec.Kyo(1, 7) = 2 Then chkDenki_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 8) = 1 Then chkKan_Han.Checked = True Else If Kyo_Rec.Kyo(1, 8) = 2 Then chkKan_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 9) = 1 Then chkTile_Han.Checked = True Else If Kyo_Rec.Kyo(1, 9) = 2 Then chkTile_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 10) = 1 Then chkKoKozobutsu_Han.Checked = True Else If Kyo_Rec.Kyo(1, 10) = 2 Then chkKoKozobutsu_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 11) = 1 Then chkTekkin_Han.Checked = True Else If Kyo_Rec.Kyo(1, 11) = 2 Then chkTekkin_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 12) = 1 Then chkHoso_Han.Checked = True Else If Kyo_Rec.Kyo(1, 12) = 2 Then chkHoso_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 13) = 1 Then chkShunsetsu_Han.Checked = True Else If Kyo_Rec.Kyo(1, 13) = 2 Then chkShunsetsu_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 14) = 1 Then chkBankin_Han.Checked = True Else If Kyo_Rec.Kyo(1, 14) = 2 Then chkBankin_Toku.Checked = True
			If Kyo_Rec.Kyo(1, KikanRow) = 1 Then chkGlass_Han.Checked = True Else If Kyo_Rec.Kyo(1, KikanRow) = 2 Then chkGlass_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 16) = 1 Then chkToso_Han.Checked = True Else If Kyo_Rec.Kyo(1, 16) = 2 Then chkToso_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 17) = 1 Then chkBosui_Han.Checked = True Else If Kyo_Rec.Kyo(1, 17) = 2 Then chkBosui_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 18) = 1 Then chkNaiso_Han.Checked = True Else If Kyo_Rec.Kyo(1, 18) = 2 Then chkNaiso_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 19) = 1 Then chkKikaiKigu_Han.Checked = True Else If Kyo_Rec.Kyo(1, 19) = 2 Then chkKikaiKigu_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 20) = 1 Then chkNetsuZetsuen_Han.Checked = True Else If Kyo_Rec.Kyo(1, 20) = 2 Then chkNetsuZetsuen_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 21) = 1 Then chkDenkiTsushin_Han.Checked = True Else If Kyo_Rec.Kyo(1, 21) = 2 Then chkDenkiTsushin_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 22) = 1 Then chkZoen_Han.Checked = True Else If Kyo_Rec.Kyo(1, 22) = 2 Then chkZoen_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 23) = 1 Then chkSakusei_Han.Checked = True Else If Kyo_Rec.Kyo(1, 23) = 2 Then chkSakusei_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 24) = 1 Then chkTategu_Han.Checked = True Else If Kyo_Rec.Kyo(1, 24) = 2 Then chkTategu_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 25) = 1 Then chkSuido_Han.Checked = True Else If Kyo_Rec.Kyo(1, 25) = 2 Then chkSuido_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 26) = 1 Then chkShobo_Han.Checked = True Else If Kyo_Rec.Kyo(1, 26) = 2 Then chkShobo_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 27) = 1 Then chkSeiso_Han.Checked = True Else If Kyo_Rec.Kyo(1, 27) = 2 Then chkSeiso_Toku.Checked = True
			If Kyo_Rec.Kyo(1, 28) = 1 Then chkKaitai_Han.Checked = True Else If Kyo_Rec.Kyo(1, 28) = 2 Then chkKaitai_Toku.Checked = True
			' During a load (bLoad set) with no type ticked, the sub returns here and bEdit is
			' left as it was; otherwise the form is marked as edited.
			If bLoad = True Then
				If CheckInputKyokaGyoshu = False Then
					Exit Sub
				End If
			End If
			bEdit = True
			Cursor.Current = Cursors.Default
		Catch ex As System.Exception
			Cursor.Current = Cursors.Default
		End Try
	End Sub
	
	
	''' <summary>
	''' Returns the display names of ShokuinRec entries marked "○" in column mode, or in column
	''' mode2 when mode2 is above 0, that have at least one non-blank name part, are not marked "○"
	''' in column 9 and have an empty column 10.
	''' </summary>
	Private Function LoadShokuinRecData(ByVal mode As Integer, Optional ByVal mode2 As Integer = -1) As String()
		Dim i As Integer
		Dim j As Integer
		Dim ShainWk As String
		Dim aShainAr() As String
		' The array starts with one slot, so it is never empty; with no match that slot stays
		' Nothing and InitCboName skips it through its Len check. The first match overwrites the
		' slot because j starts at 0.
		ReDim aShainAr(0)
		
		Try
			j = 0
			For i = 0 To UBound(ShokuinRec)
				If ShokuinRec(i).Bunrui(mode) = "○" OrElse (mode2 > 0 AndAlso ShokuinRec(i).Bunrui(mode2) = "○") Then
					If Len(Trim(ShokuinRec(i).Namae(0))) > 0 OrElse Len(Trim(ShokuinRec(i).Namae(1))) > 0 Then
						If ShokuinRec(i).Bunrui(9) <> "○" AndAlso Len(ShokuinRec(i).Bunrui(10)) <= 0 Then
							ReDim Preserve aShainAr(j)
							ShainWk = Trim(ShokuinRec(i).Namae(0)) & "　" & Trim(ShokuinRec(i).Namae(1))
							
							ShainWk = Trim(ShainWk)
							
							aShainAr(j) = ShainWk
							j = j + 1
						End If
					End If
				End If
			Next 
			LoadShokuinRecData = aShainAr
		Catch ex As Exception
			' On an exception the names collected up to that point are returned.
			LoadShokuinRecData = aShainAr
		End Try
	End Function
	
	Private Function SaveData() As Boolean
		' The result starts as True, and any failing step turns it False. Both save steps run even
		' when the first one fails, each showing its own message. Only when both succeed is bEdit
		' cleared and SaveRegFlag called.
		SaveData = True
		Call SaveCurrentPageData()
		If SaveCheckListDataMain = False Then
			MessageBox.Show( "会社情報を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			SaveData = False
		End If
		
		If SaveCheckListDataSub() = False Then
			MessageBox.Show( "ページ内容を保存できませんでした。　", "データ保存", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
			SaveData = False
		End If
		
		If SaveData = True Then
			bEdit = False
			Call SaveRegFlag()
		End If
	End Function
	
	' フォームの初期設定
	Private Sub InitForm()
		' The Shinseisya view keeps the layout and only hides pnlDoboku. Any other ViewMode hides
		' the Shinsei-kubun panel, the Gyoshu button and the permit-type panel. It then moves
		' pnlKeiei into the freed spot and stacks pnlHosa and pnlSennin below it with 10-pixel
		' gaps.
		Select Case ViewMode
			Case enumCheckListViewMode.ViewMode_Shinseisya
				pnlDoboku.Visible = False
				Me.Name = "frmShinseisyaCheckList"
				lblDate.Text = "申請日"
				lblTitle.Text = "申請者用チェックリスト"
			Case Else
				pnlKeiei.Top = pnlShinseiKubun.Top
				pnlHosa.Top = pnlKeiei.Top + pnlKeiei.Height + 10
				pnlSennin.Top = pnlHosa.Top + pnlHosa.Height + 10
				pnlShinseiKubun.Visible = False
				btnGyoshuSansho.Visible = False
				pnlKyokaGyoshu.Visible = False
				
				' The sheet is cut to end 30 pixels below pnlSennin, so InitPnlSheet works with
				' the shorter height.
				pnlSheet.Height = pnlSennin.Top + pnlSennin.Height + 30
				Me.Name = "frmTodokedesyaCheckList"
				lblDate.Text = "届出日"
				lblTitle.Text = "届出者用チェックリスト"
		End Select
		
		Me.Text = lblTitle.Text & mdlInputShinseisha.GetFileInfoString()
		' InitPnlSheet writes sDlgTitle back into lblTitle, so InitForm has to run before it.
		sDlgTitle = lblTitle.Text
	End Sub
	
	'パラメータで渡したカラムコード配列(iColCode)を内部カラムコード配列にコピーする
	Public Sub GetColCode(ByVal iColCode() As Integer, ByVal count As Integer)
		Dim i As Integer
		Try
			' MaxColNum is read again by InitDgvKikanKeisan for its column loop and row count.
			MaxColNum = count
			' ReDim takes an upper bound, so count 6 gives ColCode(0 to 6); only the first count
			' entries are copied and the extra slot stays 0.
			ReDim ColCode(MaxColNum)		'確保する配列数を設定
			
			' If iColCode holds fewer than count entries, the exception is swallowed and the
			' entries not yet copied stay 0.
			For i = 0 To MaxColNum - 1
				ColCode(i) = iColCode(i)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'共通メニューの初期化
	Private Sub InitMnu()
		Try
			' Icons are looked up by key in the shared frmIcon image list. The toolbar uses the
			' same keys, so a command's menu item and button show one icon. An exception stops the
			' remaining assignments and is swallowed.
			With frmIcon.imglstMain256
				mnuFileSave.Image = .Images("IDM_MNUFILEOVWRITE")
				mnuFilePrint.Image = .Images("IDM_MNUFILEPRINT")
				mnuFilePreview.Image = .Images("IDM_MNUFILEPREV")
				mnuFileExit.Image = .Images("IDM_MNUFILEEXIT")
				
				mnuEditCut.Image = .Images("IDM_MNUEDITCUT")
				mnuEditCopy.Image = .Images("IDM_MNUEDITCOPY")
				mnuEditPaste.Image = .Images("IDM_MNUEDITPASTE")
				mnuEditDelete.Image = .Images("IDM_MNUEDITDEL")
				
				mnuPEditInsertPage.Image = .Images("IDM_MNUINSPAGE")
				mnuPEditAddPage.Image = .Images("IDM_MNUINSADDPAGE")
				mnuPEditDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")
				
				mnuViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
				mnuViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
				mnuViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
				mnuViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
			End With
		Catch ex As Exception
		End Try
	End Sub
	
	'共通ツールバーの初期化
	Private Sub InitTlb()
		Try
			' Uses the same keys as InitMnu; an exception leaves the later buttons without images.
			With frmIcon.imglstMain256
				tlbBtnExit.Image = .Images("IDM_MNUFILEEXIT")
				tlbBtnSave.Image = .Images("IDM_MNUFILEOVWRITE")
				tlbBtnPrint.Image = .Images("IDM_MNUFILEPRINT")
				tlbBtnPreview.Image = .Images("IDM_MNUFILEPREV")
				
				tlbBtnCut.Image = .Images("IDM_MNUEDITCUT")
				tlbBtnCopy.Image = .Images("IDM_MNUEDITCOPY")
				tlbBtnPaste.Image = .Images("IDM_MNUEDITPASTE")
				tlbBtnDelete.Image = .Images("IDM_MNUEDITDEL")
				
				tlbBtnViewTopPage.Image = .Images("IDM_MNUVIEWTOP")
				tlbBtnViewPrevPage.Image = .Images("IDM_MNUVIEWPREV")
				tlbBtnViewNextPage.Image = .Images("IDM_MNUVIEWNEXT")
				tlbBtnViewLastPage.Image = .Images("IDM_MNUVIEWLAST")
				
				tlbBtnInsertPage.Image = .Images("IDM_MNUINSPAGE")
				tlbBtnAddPage.Image = .Images("IDM_MNUINSADDPAGE")
				tlbBtnDeletePage.Image = .Images("IDM_MNUEDITPAGEDEL")
			End With
		Catch ex As Exception
		End Try
	End Sub
	
	'コンテキストメニューの初期化
	Private Sub InitContMnu()
		Try
			' Uses the same edit keys as the main menu so the context items match it.
			With frmIcon.imglstMain256
				contMnuCut.Image = .Images("IDM_MNUEDITCUT")
				contMnuCopy.Image = .Images("IDM_MNUEDITCOPY")
				contMnuPaste.Image = .Images("IDM_MNUEDITPASTE")
				contMnuDelete.Image = .Images("IDM_MNUEDITDEL")
			End With
		Catch ex As Exception
		End Try
	End Sub
	
	'シートパネルを初期化する
	Private Sub InitPnlSheet()
		pnlBase.Dock = DockStyle.Fill				'ベースパネルをフォームサイズに合わせる
		Me.WindowState = FormWindowState.Maximized
		' Scrolling is off while the sheet is positioned and is switched back on at the end.
		pnlBase.AutoScroll = False
		
		With pnlSheet
			' The sheet is centered only when at least a 20-pixel margin remains on each side; for
			' example, base 1000 with sheet 800 gives Left 100, while sheet 980 gives Left 20.
			If pnlBase.Width > .Width + 40 Then		'ベースが大きい時水平中央に
				.Left = (pnlBase.Width - .Width) \ 2
			Else
				.Left = 20
			End If
			If pnlBase.Height > .Height + 40 Then	'垂直中央に
				.Top = (pnlBase.Height - .Height) \ 2
			Else
				.Top = 20
			End If
			' When exactly one axis is centered, that axis moves 8 pixels toward the corner; when
			' neither axis is centered, both margins shrink to 10.
			If .Left > 20 And .Top = 20 Then .Left = .Left - 8
			If .Left = 20 And .Top > 20 Then .Top = .Top - 8
			If .Left = 20 And .Top = 20 Then
				.Left = 10
				.Top = 10
			End If
			' The shadow panel has the sheet's size and sits 10 pixels right of and below it.
			pnlShadow.Size = .Size
			pnlShadow.Left = .Left + 10
			pnlShadow.Top = .Top + 10
		End With
		'タイトルを設定
		With lblTitle
			.Text = sDlgTitle
			' The title is centered within the sheet's width, or set 20 pixels in when the label
			' is at least as wide as the sheet.
			If pnlSheet.Width > .Width Then
				.Left = (pnlSheet.Width - .Width) \ 2
			Else
				.Left = 20
			End If
			.Top = 25
			' pnlTitleBack takes the label's size and sits 5 pixels right of and below it.
			pnlTitleBack.SetBounds(.Left + 5, .Top + 5, .Width, .Height)
		End With
		
		pnlBase.AutoScroll = True
	End Sub
	
	'期間計算グリッドの初期化：業種（コンボ）と日付の列の組を ColCode の順に並べ、KikanRow を組の数で割った行を置く
	Private Sub InitDgvKikanKeisan()
		Dim i As Integer
		Dim col As DataGridViewColumn
		Dim dGyoshu As DataTable
		Dim g As Graphics
		
		Try
			Cursor.Current = Cursors.WaitCursor
			
			'業種コードと略称（0 は空欄）
			dGyoshu = New DataTable("Gyoshu")
			dGyoshu.Columns.Add("Display", GetType(System.String))
			dGyoshu.Columns.Add("Value", GetType(System.Int32))
			' Values 0 to 30 give 31 list items, so any stored type value in that range shows its
			' short name in the combo.
			For i = 0 To 30
				dGyoshu.Rows.Add(New Object() {GetGyoshuNameShort(i), i})
			Next
			
			With dgvKikanKeisan
				.AutoGenerateColumns = False
				.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
				.RowHeadersVisible = False
				.EnableHeadersVisualStyles = False
				.GridColor = Color.Black
				.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
				.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
				.ScrollBars = ScrollBars.None
				
				For i = 0 To MaxColNum - 1
					' Only colGyosyu columns get a combo bound to dGyoshu by Int32 value; every
					' other code becomes a text column.
					If ColCode(i) = KikanKeisanColCode.colGyosyu Then
						Dim cboCol As New DataGridViewComboBoxColumn
						cboCol.DataSource = dGyoshu
						cboCol.ValueMember = "Value"
						cboCol.DisplayMember = "Display"
						cboCol.ValueType = GetType(System.Int32)
						cboCol.DisplayStyleForCurrentCellOnly = True
						col = cboCol
					Else
						col = New DataGridViewTextBoxColumn
					End If
					' The column name is the code as text, so with alternating codes several
					' columns share a name; header text and width come from the module helpers.
					col.Name = CStr(ColCode(i))
					col.HeaderText = GetKikanColName(ColCode(i))
					col.Width = GetKikanColWidth(ColCode(i))
					col.SortMode = DataGridViewColumnSortMode.NotSortable
					col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
					.Columns.Add(col)
					.Columns(.Columns.Count - 1).Resizable = DataGridViewTriState.False
				Next
				
				' The KikanRow entries are spread over the column pairs: MaxColNum 6 gives 3 pairs
				' and so KikanRow \ 3 rows. A MaxColNum below 2 divides by zero, and that
				' exception is caught below.
				.Rows.Add(KikanRow \ (MaxColNum \ 2))
				
				'セルのサイズを解像度に合わせる
				g = CreateGraphics()
				' Sizes are scaled by dpi/96; at 144 dpi the factor is 1.5, so a 64-pixel type
				' column becomes 96. The template covers rows added later, and the loop scales the
				' rows already added.
				.RowTemplate.Height = CInt(.RowTemplate.Height * (g.DpiY / 96))
				For i = 0 To .Rows.Count - 1
					.Rows(i).Height = CInt(.Rows(i).Height * (g.DpiY / 96))
				Next
				For i = 0 To .Columns.Count - 1
					.Columns(i).Width = CInt(.Columns(i).Width * (g.DpiX / 96))
				Next
				g.Dispose()
				
				' DgvWidth is the sum of the scaled widths; at 96 dpi with three pairs it is 3 ×
				' (64 + 145) = 627. With scroll bars off, everything must fit in this width.
				DgvWidth = 0
				For i = 0 To .Columns.Count - 1
					DgvWidth = DgvWidth + .Columns(i).Width
				Next
			End With
			Cursor.Current = Cursors.Default
		Catch ex As Exception
			Cursor.Current = Cursors.Default
		End Try
	End Sub
	
	'氏名コンボボックス（職員名簿から。入力もできる）
	Private Sub InitCboName(ByVal cbo As ComboBox, ByVal mode As Integer, Optional ByVal mode2 As Integer = -1)
		Try
			' DropDown lets the user type a name that is not in the list; the list is rebuilt from
			' ShokuinRec on each call.
			cbo.DropDownStyle = ComboBoxStyle.DropDown
			cbo.Items.Clear()
			For Each sName As String In LoadShokuinRecData(mode, mode2)
				If Len(sName) > 0 Then cbo.Items.Add(sName)
			Next
		Catch ex As Exception
		End Try
	End Sub
	
	'経営業務の管理責任者
	Private Sub InitCboKeikan()
		InitCboName(cboKeikan, 3)
	End Sub
	
	'専任技術者
	Private Sub InitCboSennin()
		InitCboName(cboSennin, 1)
	End Sub
	
	'補佐（財務管理・労務管理・業務運営）：役員・令3条使用人
	Private Sub InitCboHosa()
		' All three assistant combos get the same list, from staff marked in column 2 or column
		' 12.
		InitCboName(cboHosaZaiName, 2, 12)
		InitCboName(cboHosaRouName, 2, 12)
		InitCboName(cboHosaGyoName, 2, 12)
	End Sub
End Class

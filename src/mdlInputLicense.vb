' Shows a modal dialog filled in with the current license name and date, then passes back either
' the edited values or the unchanged ones through the ByRef arguments. The caller reads the
' returned DialogResult to tell a confirmed edit from a cancel.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Module mdlInputLicense
	'機　能：免許番号・登録番号・希望等級と告示日を入力させる簡易入力画面を表示するモジュール
	'
	'返り値：入力された内容（空や取消の場合は今まで入っていた内容をそのまま返す）
	'
	'   名　称：InputLicense
	'   機能：frmInputLicenseを起動し、指定された名称・告示日を取得する
	'   返り値：DialogResultの値
	'   機能説明：frmInputLicenseを起動し、起動元のFormへ文字列を返す
	'   備　考：
	Public Function InputLicense(ByVal sOldLicenseName As String, ByVal sOldLicenseDate As String, ByRef sNewLicenseName As String, ByRef sNewLicenseDate As String) As System.Windows.Forms.DialogResult
		Dim frm As frmInputLicense
		Dim wrkResult As System.Windows.Forms.DialogResult
		
		Try
			'入力画面を初期化する
			frm = New frmInputLicense
			
			With frm
				'ウィンドウマネージャに表示しない
				.ShowInTaskbar = False
				'画面中央表示に設定
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				'モーダル表示で起動
				.LicenseName = sOldLicenseName
				.LicenseDate = sOldLicenseDate
				.ShowDialog()
				
				' Only OK copies the form's values. Any other result, such as closing the window,
				' hands back the old values, so on a normal return both outputs are always
				' assigned.
				wrkResult = .DialogResult
				
				'設定された内容により処理を行う
				If wrkResult = System.Windows.Forms.DialogResult.OK Then
					sNewLicenseName = .LicenseName
					sNewLicenseDate = .LicenseDate
				Else
					sNewLicenseName = sOldLicenseName
					sNewLicenseDate = sOldLicenseDate
				End If
				
				'画面を破棄する
				If Not frm Is Nothing Then
					.Dispose()
				End If
			End With
			
			InputLicense = wrkResult
			
		Catch exp As Exception
			' On an exception Cancel is returned, and the ByRef outputs may still hold whatever
			' the caller passed in.
			InputLicense = System.Windows.Forms.DialogResult.Cancel
		End Try
	End Function
End Module

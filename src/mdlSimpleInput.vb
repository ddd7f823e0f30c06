Option Strict Off
Option Explicit On

Module mdlSimpleInput
	'機　能：文字を入力させる簡易入力画面を表示するモジュール
	'返り値：入力された文字列（空や取消の場合はEmpty）
	
	'   名　称：SimpleInput
	'   機　能：frmSimpleInputを起動し文字列を取得する
	'   返り値：入力された文字列(空や取消の場合はEmpty)
	'   機能説明：frmSimpleInputを起動し、起動元のFormへ文字列を返す
	'   備　考：
	Public Function SimpleInput() As String
		' Returns "" both on Cancel and on any exception, so callers cannot tell a failed dialog
		' from a blank entry or a cancel.
		Dim frm As frmSimpleInput
        Dim wrkSS As String = ""
		Dim wrkResult As System.Windows.Forms.DialogResult
		
		Try
			'入力画面を初期化する
			frm = New frmSimpleInput
			
			With frm
				'ウィンドウマネージャに表示しない
				.ShowInTaskbar = False
				'画面中央表示に設定
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				'モーダル表示で起動
				.ShowDialog()
				
				' Read before the Dispose below; the text is taken only when the user confirmed
				' with OK.
				wrkResult = .DialogResult
				
				'設定された内容により処理を行う
				If wrkResult = System.Windows.Forms.DialogResult.OK Then
					wrkSS = .GetInputText
				End If
				
				'画面を破棄する
				If Not frm Is Nothing Then
					.Dispose()
				End If
			End With
			
			SimpleInput = wrkSS
			
		Catch exp As Exception
			SimpleInput = ""
		End Try
	End Function
	
	'   名　称：Input_KantoEigyosho
	'   機　能：frmSimpleInputに関東執行に関する営業所名を求める文字列を設定し、取得した文字列をReturnする
	'   返り値：入力された営業所名（空や取消の場合はEmpty）
	'   機能説明：SimpleInputを展開
	'                           関東執行で画面を表示する
	'                            試験実績で民間営業所の入力を行う際に使用
	'   備　考：
	Public Function InputKantoEigyosho() As String
		Dim frm As frmSimpleInput
        Dim wrkSS As String = ""
		Dim wrkResult As System.Windows.Forms.DialogResult
		
		Try
			'入力画面を初期化する
			frm = New frmSimpleInput
			
			' Everything is set before ShowDialog, which blocks until the dialog closes. ImeMode
			' only picks the IME's starting mode and does not reject other characters. OK starts
			' disabled, as in SimpleInput, so the dialog can be confirmed only once the form
			' itself enables the button.
			With frm
				
				'画面の設定を行う
				'ウィンドウタイトルの設定
				.Text = "営業所名の入力"
				
				'ラベル文言の設定
				.lblInfo.Text = "従たる営業所の名称を入力してください。"
				
				'入力できる文字が日本語のみなので、IME制限を設定
				.txtInputText.ImeMode = System.Windows.Forms.ImeMode.Hiragana
				
				'OKボタンの無効化
				.btnOK.Enabled = False
				
				'ウィンドウマネージャに表示しない
				.ShowInTaskbar = False
				'画面中央表示に設定
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				'モーダル表示で起動
				.ShowDialog()
				
				wrkResult = .DialogResult
				
				'設定された内容により処理を行う
				If wrkResult = System.Windows.Forms.DialogResult.OK Then
					wrkSS = .GetInputText
				End If
				
				'画面を破棄する
				If Not frm Is Nothing Then
					.Dispose()
				End If
			End With
			
			InputKantoEigyosho = wrkSS
			
		Catch exp As Exception
			InputKantoEigyosho = ""
		End Try
	End Function
End Module

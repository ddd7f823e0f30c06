' Asks the user, through a modal two-button dialog, which Excel layout to export, and returns the
' chosen mode number. Only code 12 with paper 1206 or 1207 sets up and shows the dialog. Every
' other combination returns 0 without showing anything, and exceptions are shown in a message box
' and also return 0.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Module mdlSelectMode
	'機　能：使用者にexcel出力形式を選択させるモジュール
	'
	'返り値：使用者が選択した出力形式（取消などの場合は 0）
	
	'   名　称：SelectMode
	'   機　能：使用者にexcel出力形式を選択させ、選択された形式を返す
	'   返り値：選択された出力形式
	'   機能説明：使用者にexcel出力形式を選択させ、選択された形式を返す
	'   備　考：
	'                           必要な設定を行い起動する
	Public Function SelectMode(ByVal PrefCode As Long, ByVal PaperNum As Integer) As Integer
		Dim frm As frmSelectMode
		Dim wrkMode As Integer
		
		Try
			'出力形式選択画面を起動する
			frm = New frmSelectMode
			
            wrkMode = 0

            Select Case PrefCode
                Case 12 '広島県 1206,1207
                    Select Case PaperNum
                        Case 1206, 1207
                            With frm
                                .Text = "出力形式の選択"
                                .lblInfo.Text = "出力するExcelの形式を選択してください。"
                                .btnMode1.Text = "入力画面の形式(&W)"
                                ' Each button is given its own mode value before the dialog opens,
                                ' and the value read back after ShowDialog comes from
                                ' GetSelectedMode.
                                .Mode1 = WINDOW_FORMAT
                                .btnMode2.Text = "実績調書の形式(&J)"
                                .Mode2 = JISSEKI_FORMAT
                            End With
                        Case Else
                            ' Exiting here skips the dialog entirely, so the caller gets 0, the
                            ' same as a cancel.
                            SelectMode = 0
                            Exit Function
                    End Select
                Case Else
                    SelectMode = 0
                    Exit Function
            End Select

            With frm
				'ウィンドウマネージャに表示しない
				.ShowInTaskbar = False
				'画面中央表示に設定
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				'モーダル表示で起動
				.ShowDialog()
				
				'フォームから値を返す
				wrkMode = .GetSelectedMode
				
				'画面を破棄する
				If Not frm Is Nothing Then
					.Dispose()
				End If
			End With
			
            SelectMode = wrkMode

		Catch exp As Exception
            If Not frm Is Nothing Then
                frm.Dispose()
            End If
            MsgBox(exp.Message, MsgBoxStyle.Critical)
            ' A failure is both shown to the user and reported as 0, so the caller cannot tell it
            ' apart from no choice being made.
            SelectMode = 0

        End Try
	End Function
End Module

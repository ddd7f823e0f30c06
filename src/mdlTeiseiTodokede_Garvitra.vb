' Opens the correction-notice form with three columns and supplies the header text and width for
' each column code. MakeTeiseiTodokede_Garvitra sets the caption, the customer ID, a fixed
' SetPrefCode of 106 and the column list before ShowDialog. The two getters return "" or 0 for any
' code outside the enum.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Module mdlTeiseiTodokede_Garvitra
	
	''' <summary>
	''' Column indexes, in the order MakeTeiseiTodokede_Garvitra passes them.
	''' </summary>
	Public Enum TeiseiTodokedeColCode
		ColTodokedeJiko = 0
		ColYoshiki = 1
		ColNaiyo = 2
	End Enum
	
	'定型訂正届のコントロール幅
	Public Enum TeiseiTodokedeColWidth
		''' <summary>
		''' The three widths add up to 606.
		''' </summary>
		ColTodokedeJikoWidth = 200
		ColYoshikiWidth = 120
		ColNaiyoWidth = 286
	End Enum
	
	'定型訂正届
	
	Public Sub MakeTeiseiTodokede_Garvitra(ByVal CustID As Long, ByVal PaperName As String)
		Dim ColCode() As Integer
		Dim ColCodeCount As Integer
		Dim frmTeiseiTodokede As frmTeiseiTodokede_Garvitra
		
		Try
			
			frmTeiseiTodokede = New frmTeiseiTodokede_Garvitra
			
			ColCodeCount = 3
			' ReDim with upper bound 3 gives indices 0 to 3; codes fill 0 to 2, and ColCodeCount 3
			' goes with the array.
			ReDim ColCode(ColCodeCount)
			
			ColCode(0) = TeiseiTodokedeColCode.ColTodokedeJiko
			ColCode(1) = TeiseiTodokedeColCode.ColYoshiki
			ColCode(2) = TeiseiTodokedeColCode.ColNaiyo

			
			With frmTeiseiTodokede
				
				.Text = PaperName
				'顧客IDをセット
				.SetCustID = CustID
				.SetPrefCode = 106
				'colCodeをセット
				
				.GetColCode(ColCode, ColCodeCount)
				
				.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
				
				' Modal, so the form is disposed only after close. Exceptions anywhere are
				' reported to the user in a message box.
				.ShowDialog()
				
				If Not frmTeiseiTodokede Is Nothing Then
					.Dispose()
				End If
				
			End With
			
		Catch excep As Exception
			System.Windows.Forms.MessageBox.Show(excep.Message, PaperName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
		End Try
	End Sub
	
	''' <summary>
	''' Maps codes 0 to 2 to their header text; any other code returns "".
	''' </summary>
	Public Function GetTeiseiTodokedeColName(ByVal ColCode As Integer) As String
		
		Try
			
			
			Dim sColName As String
			sColName = ""
			
			Select Case ColCode
				
				Case TeiseiTodokedeColCode.ColTodokedeJiko '届出事項
					sColName = "届出事項"
					
				Case TeiseiTodokedeColCode.ColYoshiki '様式番号
                    sColName = "様式番号"

				Case TeiseiTodokedeColCode.ColNaiyo '訂正の内容
					sColName = "訂正の内容"
				
			End Select
			
			GetTeiseiTodokedeColName = sColName
			
		Catch excep As Exception
			GetTeiseiTodokedeColName = ""
			
		End Try
	End Function
	
	''' <summary>
	''' Maps a column code to its width, for example 286 for ColNaiyo (2); any other code returns 0.
	''' </summary>
	Public Function GetTeiseiTodokedeColWidth(ByVal ColCode As Integer) As Integer
		
		Try
			
			
			Dim iColWidth As Integer
			iColWidth = 0
			
			Select Case ColCode

				Case TeiseiTodokedeColCode.ColTodokedeJiko '届出事項
					iColWidth = TeiseiTodokedeColWidth.ColTodokedeJikoWidth
					
				Case TeiseiTodokedeColCode.ColYoshiki '様式番号
                    iColWidth = TeiseiTodokedeColWidth.ColYoshikiWidth

				Case TeiseiTodokedeColCode.ColNaiyo '訂正の内容
					iColWidth = TeiseiTodokedeColWidth.ColNaiyoWidth
				
			End Select
			
			GetTeiseiTodokedeColWidth = iColWidth
			
		Catch excep As Exception
			GetTeiseiTodokedeColWidth = 0
			
		End Try
	End Function


End Module

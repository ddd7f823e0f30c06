' Holds one page of correction-notice input for the form: three submit flags, a reception date,
' five rows each of notice item, form number and correction text, and single-value fields. The
' arrays stay Nothing until initialize or PreserveInitialize sizes them, so one of the two must
' run before any index is used.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmTeiseiTodokede_Garvitra
	Inherits System.Windows.Forms.Form
	
	Private Structure TeiseiTodokedePageDataRec
		
		Public bSubmitCheck() As Boolean
		Public dReceptionDate As Date
		
		Public sTodokedeJiko() As String
		Public sYoshiki() As String
		Public sTeiseiNaiyo() As String
		
		Public dUsualAccountStart As Date
		
		Public dUsualAccountEnd As Date
		
		Public sUsualAddr As String
		
		Public sUsualCorpName As String
		
		Public sUsualApfName As String
		
		Public sUsualPost As String
		
		Public bUsualPmtCheck0 As Boolean
		
		
		Public bUsualPmtCheck1 As Boolean
		
		Public sUsualPmtYear As String
		
		Public sUsualPmtNo As String
		
		Public sNaiyo As String
		
		Public Sub initialize()
			ReDim bSubmitCheck(2) '届出一覧
			ReDim sTodokedeJiko(4) '訂正内容
			ReDim sYoshiki(4) '訂正内容
			ReDim sTeiseiNaiyo(4) '訂正内容
			
		End Sub
		
		''' <summary>
		''' ReDim Preserve keeps the values already in the arrays, so this can run on loaded data,
		''' while initialize empties them.
		''' </summary>
		Public Sub PreserveInitialize()
			
			ReDim Preserve bSubmitCheck(2) '届出一覧
			ReDim Preserve sTodokedeJiko(4) '訂正内容
			ReDim Preserve sYoshiki(4) '訂正内容
			ReDim Preserve sTeiseiNaiyo(4) '訂正内容
			
			
		End Sub
	End Structure
End Class

' Opens the check-list form and supplies the enums and lookups its period grid relies on.
' MakeCheckListSizuoka builds the column-code list, picks the view mode from the paper name and
' shows the form modally. GetKikanColName and GetKikanColWidth turn each code into the header text
' and the 96-dpi width used by the form's grid setup.
Option Strict Off
Option Explicit On


Imports VB = Microsoft.VisualBasic

Module mdlCheckListSizuoka
	'表示モード（MakeCheckListSizuoka の SetViewMode）
	Public Enum enumCheckListViewMode
		ViewMode_Shinseisya = 0     '申請者用
		ViewMode_Todokedesya = 1    '届出者用
	End Enum
	
	'チェックリストシート列番号
	Public Enum KikanKeisanColCode
		colGyosyu = 0
		colDate
	End Enum
	
	Public Enum KikanKeisanColCodeWidth
		colGyosyuWidth = 64
		colDateWidth = 145
	End Enum
	
	''' <summary>
	''' iColWidth actually carries column codes: the loop fills 0,1,0,1,0,1, which is three
	''' type/date pairs. ReDim(6) gives seven slots, but only the first six are passed. A PaperName
	''' matching neither case creates the form without showing it.
	''' </summary>
	Public Sub MakeCheckListSizuoka(ByVal CustID As Long, ByVal PaperName As String)
		Dim iColWidth() As Integer
		Dim i As Integer
		Dim formList As frmCheckListSizuoka = New frmCheckListSizuoka
		Dim shinseicount As Integer = 6
		
		Try
			shinseicount = 6
			
			ReDim iColWidth(shinseicount)
			
			For i = 0 To shinseicount - 1
				If i Mod 2 = 0 Then
					iColWidth(i) = KikanKeisanColCode.colGyosyu
				Else
					iColWidth(i) = KikanKeisanColCode.colDate
				End If
			Next 
			
			Select Case PaperName
				Case "建設業許可 申請者用チェックリスト"
					With formList
						.SetPrefCode = 22
						.SetCustID = CustID
						.SetViewMode = enumCheckListViewMode.ViewMode_Shinseisya
						.GetColCode(iColWidth, shinseicount)
						.StartPosition = FormStartPosition.CenterScreen
						.ShowDialog()
						' A form shown with ShowDialog is not disposed when it closes, so it is
						' disposed here.
						If Not formList Is Nothing Then .Dispose()
					End With
				Case "建設業許可 届出者用チェックリスト"
					With formList
						.SetPrefCode = 22
						.SetCustID = CustID
						.SetViewMode = enumCheckListViewMode.ViewMode_Todokedesya
						.GetColCode(iColWidth, shinseicount)
						.StartPosition = FormStartPosition.CenterScreen
						.ShowDialog()
						If Not formList Is Nothing Then .Dispose()
					End With
			End Select
		Catch ex As System.Exception
			MsgBox(ex.Message, MsgBoxStyle.Critical)
		End Try
	End Sub
	
	Public Function GetKikanColName(ByVal ColCode As Integer) As String
		Dim msg As String
		
		Try
			Select Case ColCode
				Case KikanKeisanColCode.colGyosyu
					msg = "業種"
				Case KikanKeisanColCode.colDate
					msg = "日付"
				Case Else
					msg = ""
			End Select
			
			GetKikanColName = msg
		Catch ex As System.Exception
			GetKikanColName = ""
		End Try
	End Function
	
	''' <summary>
	''' The widths are at 96 dpi; the form's grid setup scales them to the screen, and unknown codes
	''' give 0.
	''' </summary>
	Public Function GetKikanColWidth(ByVal ColCode As Integer) As Integer
		Dim msg As Integer
		
		Try
			Select Case ColCode
				Case KikanKeisanColCode.colGyosyu
					msg = KikanKeisanColCodeWidth.colGyosyuWidth
				Case KikanKeisanColCode.colDate
					msg = KikanKeisanColCodeWidth.colDateWidth
				Case Else
					msg = 0
			End Select
			
			GetKikanColWidth = msg
		Catch ex As System.Exception
			GetKikanColWidth = 0
		End Try
	End Function
	
	
End Module

' Keeps the job-title master list in the module-level array SyokuNameMstRec, with its count in
' SyokuNameDataNum, shared by all callers. Load_SyokuMaster_File fills them from syoku.mst under
' AppPath, read as Shift_JIS, with the count on the first line and one title on each following
' line. Save_SyokuMaster_File writes the same layout back. MakeSyokuMaster instead fills them with
' the built-in defaults from GetSyokuMasterInitItem. LoadShokumeiMasterData copies the non-empty
' entries into a combo box, so one of the two fillers must run before it.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text

Module basSyokuMaster
	
	' マスタデータ
	Public SyokuNameMstRec() As String         ' マスタレコード読み込み格納ワーク
	Public SyokuNameDataNum As Integer          ' データ数

	'職名マスタ情報
	Const MASTERFILENAME = "\syoku.mst"     ' マスターファイル名
	Public Const SYOKUNAMEDEFNUM As Integer = 19
	
	' 職名マスタファイル読み込み
	Public Function Load_SyokuMaster_File() As Boolean
		
		Dim InputData As String
		Dim i As Integer
        Dim fp As StreamReader
        Dim InputLines() As String

		Try
			If Not IsFolder(AppPath) Then
				MessageBox.Show("職名マスタの読み込みに失敗しました。　", "職名読み込み", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Return False
			End If

			'職名マスタファイルが存在するか
			If IsFile(AppPath & MASTERFILENAME) Then
				
				'職名マスタファイルの読み込み
	            fp = New StreamReader(AppPath & MASTERFILENAME, Encoding.GetEncoding(SHIFT_JIS))
	            InputData = fp.ReadToEnd()
	            fp.Close()
				
				'正常に読み込んだら
				
				SyokuNameDataNum = 0       ' 初期化
				' ReDim (1) leaves two empty slots with a count of 0, so a first line that is not
				' numeric, or is 0, still gives True with nothing listed.
				ReDim SyokuNameMstRec(1)    ' 初期化
				
				' Lines are split on CR LF only.
				InputLines = Split(InputData, vbNewLine)    ' 1行ごとに分ける
				
				' 職名マスタの数をまず取得
				If IsNumeric(Trim(InputLines(0))) Then
					SyokuNameDataNum = CInt(Trim(InputLines(0)))
				End If
				
				' Example: a file holding "2", "A", "B" gives a count of 2, with A and B at
				' indexes 0 and 1. If fewer title lines follow than the count says, reading past
				' InputLines throws and the Catch returns False after the count has already been
				' changed.
				If SyokuNameDataNum > 0 Then
					ReDim SyokuNameMstRec(SyokuNameDataNum - 1)
					For i = 0 To SyokuNameDataNum - 1
						SyokuNameMstRec(i) = InputLines(i + 1)
					Next 
				End If
				
				Return True
				
			End If
			
			' The folder exists but the file does not, so the arrays keep whatever they held
			' before.
			Return False
			
		Catch ex As Exception
			Return False
		End Try
		
	End Function
	
	
	' 職名マスタ作成
	Public Sub MakeSyokuMaster()
		
		Try
			Dim i As Integer
			
			' 19 entries, one for each index 0 to 18 handled in GetSyokuMasterInitItem.
			SyokuNameDataNum = SYOKUNAMEDEFNUM
			ReDim SyokuNameMstRec(SYOKUNAMEDEFNUM - 1)
			
			' 職名マスタ作成
			For i = 0 To SYOKUNAMEDEFNUM - 1
				SyokuNameMstRec(i) = GetSyokuMasterInitItem(i)
			Next 
			
		Catch ex As Exception
		End Try
		
	End Sub
	
	' 職名
	Public Function GetSyokuMasterInitItem(ByVal Ind As Integer) As String
		
		Try
			Dim wStr As String
			wStr = ""
			
			' Any index outside 0 to 18 matches no Case and returns an empty string.
			Select Case Ind
				Case 0
					wStr = "代表取締役"
				Case 1
					wStr = "事業主"
				Case 2
					wStr = "専務取締役"
				Case 3
					wStr = "常務取締役"
				Case 4
					wStr = "取締役"
				Case 5
					wStr = "支配人"
	            Case 6
	                wStr = "現場監督"
				Case 7
	                wStr = "現場責任者"
	            Case 8
	                wStr = "工事部長"
	            Case 9
	                wStr = "工事課長"
	            Case 10
	                wStr = "工事主任"
				Case 11
					wStr = "現場主任"
				Case 12
					wStr = "現場施工技術者"
				Case 13
					wStr = "代表者"
				Case 14
					wStr = "役員"
				Case 15
					wStr = "元役員"
				Case 16
					wStr = "本人"
				Case 17
					wStr = "業務執行社員"
				Case 18
					wStr = "代表社員"
			End Select
			
			GetSyokuMasterInitItem = wStr
			
		Catch ex As Exception
			GetSyokuMasterInitItem = ""
		End Try
		
	End Function
	
	
	' 職名マスタファイル書き込み
	Public Function Save_SyokuMaster_File() As Boolean
		
		Dim i As Integer
		Dim OutputData As String
        Dim wf As StreamWriter

		Try
			If Not IsFolder(AppPath) Then
				MessageBox.Show("職名マスタへの書き込みに失敗しました。　", "職名書き込み", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Return False
			End If

			' The count line comes first so the output matches the layout Load_SyokuMaster_File
			' reads, and the existing file is overwritten because append is False.
			OutputData = CStr(SyokuNameDataNum) & vbNewLine
			For i = 0 To SyokuNameDataNum - 1
				OutputData = OutputData & SyokuNameMstRec(i) & vbNewLine
			Next 
			
	        wf = New StreamWriter(AppPath & MASTERFILENAME, False, System.Text.Encoding.GetEncoding(SHIFT_JIS))
	        ' The inner Finally closes the writer even when Write throws; the outer Catch then
	        ' turns that error into False.
	        Try
	            wf.Write(OutputData)
	        Finally
	            wf.Close()
	        End Try

			Return True
			
		Catch ex As Exception
			Return False
		End Try
		
	End Function
	
	Public Sub LoadShokumeiMasterData(ByRef cbo As Windows.Forms.ComboBox)
		
		Dim k As Integer
		
		Try
			' Clearing first makes repeated calls replace the items rather than append them, and
			' empty titles are skipped so no blank item appears.
			cbo.Items.Clear()
			
			For k = 0 To SyokuNameDataNum - 1
	            If Len(SyokuNameMstRec(k)) > 0 Then
	                cbo.Items.Add(SyokuNameMstRec(k))
	            End If
			Next k
			
		Catch ex As Exception
		End Try
		
	End Sub
End Module

Option Strict Off
Option Explicit On

''' <summary>
''' メインメニュー：申請先を選び、その申請先の書類を一覧から開く。
''' リソースを読まない（Program.Main は On Error Resume Next のため、作成時の例外は黙って終了になる）。
''' </summary>
Public Class frmSelect
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Passed unchanged to OpenPaper for whichever document is opened.
	''' </summary>
	Public Property CustID As Long
	''' <summary>
	''' Used in Load to preselect the matching code; a value matching no item leaves the first item,
	''' code 1, selected.
	''' </summary>
	Public Property PrefID As Long

	Friend WithEvents cboShinseiSaki As New ComboBox
	Friend WithEvents lstPaper As New ListBox
	Friend WithEvents btnOpen As New Button
	Friend WithEvents btnExit As New Button

	'一覧の各行に対応する書類番号
	Private PaperNos As New List(Of Integer)

	Public Sub New()
		Me.Text = "都道府県特殊書式"
		Me.ClientSize = New Size(520, 460)
		Me.StartPosition = FormStartPosition.CenterScreen
		cboShinseiSaki.DropDownStyle = ComboBoxStyle.DropDownList
		cboShinseiSaki.SetBounds(12, 12, 300, 24)
		lstPaper.SetBounds(12, 44, 496, 360)
		lstPaper.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
		btnOpen.Text = "開く(&O)"
		btnOpen.SetBounds(316, 416, 92, 30)
		btnOpen.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
		btnExit.Text = "終了(&X)"
		btnExit.SetBounds(416, 416, 92, 30)
		btnExit.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
		Me.Controls.AddRange(New Control() {cboShinseiSaki, lstPaper, btnOpen, btnExit})
		Me.AcceptButton = btnOpen
		Me.CancelButton = btnExit
	End Sub

	''' <summary>
	''' Fills 57 items, codes 1 to 47 then 100 to 109; setting SelectedIndex last raises
	''' SelectedIndexChanged, which fills the document list for the preselected target.
	''' </summary>
	Private Sub frmSelect_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		Dim sKaisha As String = KihonWisRec2004.Kaisha(0)
		If sKaisha <> "" Then Me.Text = sKaisha & " - " & Me.Text
		For code As Integer = 1 To 47
			cboShinseiSaki.Items.Add(New PrefItem(code))
		Next
		For code As Integer = 100 To 109
			cboShinseiSaki.Items.Add(New PrefItem(code))
		Next
		Dim idx As Integer = 0
		For i As Integer = 0 To cboShinseiSaki.Items.Count - 1
			If cboShinseiSaki.Items(i).Code = PrefID Then idx = i
		Next
		cboShinseiSaki.SelectedIndex = idx
	End Sub

	'選択中の申請先コード
	Public ReadOnly Property SelectedPrefCode As Long
		Get
			' Read late-bound, as Option Strict is Off; it needs an item to be selected.
			Return cboShinseiSaki.SelectedItem.Code
		End Get
	End Property

	''' <summary>
	''' Refills PaperNos in step with the list, so list row i maps to PaperNos(i), which the open
	''' handler indexes.
	''' </summary>
	Private Sub cboShinseiSaki_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboShinseiSaki.SelectedIndexChanged
		lstPaper.Items.Clear()
		PaperNos.Clear()
		For Each rec As PaperRec In PaperList
			If IsPaperOf(rec.PrefCodes, SelectedPrefCode) Then
				lstPaper.Items.Add(rec.PaperName)
				PaperNos.Add(rec.PaperNo)
			End If
		Next
		If lstPaper.Items.Count > 0 Then lstPaper.SelectedIndex = 0
	End Sub

	'PrefCodes（"" は全コード、"a-b" は範囲、"," 区切り）が code を含むか
	Public Shared Function IsPaperOf(ByVal PrefCodes As String, ByVal code As Long) As Boolean
		' Empty matches every code. A part without "-" gives a one-value range, so "1-10,13"
		' matches 13 through its second part but does not match 11.
		If PrefCodes = "" Then Return True
		For Each part As String In PrefCodes.Split(","c)
			Dim range() As String = part.Split("-"c)
			If code >= CLng(range(0)) AndAlso code <= CLng(range(range.Length - 1)) Then Return True
		Next
		Return False
	End Function

	''' <summary>
	''' Also runs on list double-click. The form stays hidden during OpenPaper and reappears whether
	''' it returns or throws, as any exception is shown in a message box.
	''' </summary>
	Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click, lstPaper.DoubleClick
		' With no selected row, as when the chosen target has no documents, nothing happens.
		If lstPaper.SelectedIndex < 0 Then Exit Sub
		Me.Hide()
		Try
			OpenPaper(PaperNos(lstPaper.SelectedIndex), SelectedPrefCode, CustID)
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
		Me.Show()
	End Sub

	Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExit.Click
		Me.Close()
	End Sub

	'申請先コンボの項目
	Private Class PrefItem
		Public ReadOnly Code As Long
		Public Sub New(ByVal code As Long)
			Me.Code = code
		End Sub
		Public Overrides Function ToString() As String
			' Codes 100 and above share one fixed label rather than a name from GetShinseiSaki.
			If Code >= 100 Then Return Code & " 国土交通大臣"
			Return Code & " " & GetShinseiSaki(Code)
		End Function
	End Class

End Class

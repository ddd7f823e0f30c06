' Holds the public setters that pass a customer ID and row and column code arrays to the form, and
' the events that drive its three grids. Load keeps bLoad True while menus, toolbar, sheet panel
' and data are set up, so the checkbox and resize handlers do nothing until it clears; it then
' locks the auto-calculated cells. bEdit records unsaved changes and is checked on closing to
' offer a save. Resize keeps pnlSheet placed inside pnlBase with pnlShadow trailing it.
Option Explicit On

Imports cymefen.ClsSubClass
Imports cymefen.ClsCommon.CommonLogic
Imports cymefen.ClsCommon.CommonConst
Imports cymefen.ClsCommon.CommonDataCtrl

Partial Public Class frmKengyoSeiriList
    Inherits System.Windows.Forms.Form

    Public WriteOnly Property SetCustID() As Long
        Set(ByVal Value As Long)
            CustID = Value
        End Set
    End Property
    ''' <summary>
    ''' ReDim to count gives count + 1 slots, so the loop fills indices 0 to count - 1 and leaves
    ''' the last slot 0. Any exception, such as iColCode holding fewer than count items, is
    ''' swallowed with UriageMaxColNum already set and the array only partly filled.
    ''' </summary>
    Public Sub GetUriageColCode(ByVal iColCode() As Integer,
                                ByVal count As Integer)
        Try
            UriageMaxColNum = count
            ReDim UriageColCode(UriageMaxColNum)

            Dim i As Integer
            For i = 0 To UriageMaxColNum - 1
                UriageColCode(i) = iColCode(i)
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same copy as GetUriageColCode, applied to the row codes and UriageMaxRowNum.
    ''' </summary>
    Public Sub GetUriageRowCode(ByVal iRowCode() As Integer,
                                ByVal count As Integer)
        Try

            UriageMaxRowNum = count
            ReDim UriageRowCode(UriageMaxRowNum)

            Dim i As Integer
            For i = 0 To UriageMaxRowNum - 1
                UriageRowCode(i) = iRowCode(i)
            Next

        Catch ex As Exception

        End Try
    End Sub

    '費用区分・完成工事原価の列／行コード（GetUriageColCode と同じく count + 1 個の配列に写す）
    Public Sub GetHiyoKubunColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        HiyoMaxColNum = count
        HiyoColCode = CopyCode(iColCode, count)
    End Sub

    Public Sub GetHiyoKubunRowCode(ByVal iRowCode() As Integer, ByVal count As Integer)
        HiyoMaxRowNum = count
        HiyoRowCode = CopyCode(iRowCode, count)
    End Sub

    Public Sub GetKankoGenkaColCode(ByVal iColCode() As Integer, ByVal count As Integer)
        KankoMaxColNum = count
        KankoColCode = CopyCode(iColCode, count)
    End Sub

    Public Sub GetKankoGenkaRowCode(ByVal iRowCode() As Integer, ByVal count As Integer)
        KankoMaxRowNum = count
        KankoRowCode = CopyCode(iRowCode, count)
    End Sub

    ''' <summary>
    ''' Returns count + 1 slots but copies at most count items, so a short source leaves zeros:
    ''' count 3 with {5, 7} gives {5, 7, 0, 0}. Nothing is caught here, so a Nothing source throws
    ''' to the caller.
    ''' </summary>
    Private Function CopyCode(ByVal iCode() As Integer, ByVal count As Integer) As Integer()
        Dim Code(count) As Integer
        Array.Copy(iCode, Code, Math.Min(count, iCode.Length))
        Return Code
    End Function

    Private Sub frmKengyoSeiriList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' bLoad stays True until the end so chkAutoSum_CheckedChanged and Resize ignore events
            ' raised while the controls are being set up.
            bLoad = True
            bEdit = False

            'タイトルバー情報を設定
            sDlgTitle = Me.Text
            Me.Text = Me.Text & GetFileInfoString()

            'コントロールを初期化
            InitMnu()
            InitTlb()
            InitContMnu()
            InitPnlSheet()
            ' The sheet's position at load is kept so Resize can put it back when the form is
            ' maximised.
            StartSheetPositionX = pnlSheet.Left
            StartSheetPositionY = pnlSheet.Top

            ' A failed load is reported, but the form stays open with whatever the grids hold.
            If Not LoadData() Then
                MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            '自動計算欄は入力不可
            SetSumCellReadOnly()

            bLoad = False
        Catch ex As Exception
            bLoad = False
            ' A partly loaded form is closed without saving, so its defaults never replace the
            ' stored record.
            MessageBox.Show("データを読み込めませんでした。　", "データ読込", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bEdit = False
            Me.Close()
        End Try
    End Sub

    '自動計算欄（網掛けの欄）を入力不可にする。合計行は「合計を自動計算する」のときだけ
    Private Sub SetSumCellReadOnly()
        ' Column 0 of dgvHiyoKubunData and the last column of dgvKankoGenkaData are always locked.
        ' In every grid the last row follows chkAutoSum, except column 1 of dgvHiyoKubunData,
        ' which is left as it is. Other cells keep their current ReadOnly state. Example: in a
        ' three-column dgvKankoGenkaData, column 2 is locked in every row, and the last row's
        ' columns 0 and 1 lock only while the box is checked.
        Dim dgv As DataGridView
        For Each dgv In New DataGridView() {dgvUriageKubunData, dgvHiyoKubunData, dgvKankoGenkaData}
            For Each row As DataGridViewRow In dgv.Rows
                For Each cell As DataGridViewCell In row.Cells
                    If dgv.Name = dgvHiyoKubunData.Name And cell.ColumnIndex = 0 Then
                        cell.ReadOnly = True
                    ElseIf dgv.Name = dgvKankoGenkaData.Name And cell.ColumnIndex = dgv.Columns.Count - 1 Then
                        cell.ReadOnly = True
                    ElseIf row.Index = dgv.Rows.Count - 1 And Not (dgv.Name = dgvHiyoKubunData.Name And cell.ColumnIndex = 1) Then
                        cell.ReadOnly = chkAutoSum.Checked
                    End If
                Next
            Next
        Next
    End Sub

    Private Sub chkAutoSum_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoSum.CheckedChanged
        ' Checking the box also recomputes the sums of all three grids at once, while unchecking
        ' only unlocks the total rows. Either way the form counts as edited.
        If bLoad = True Then Exit Sub
        SetSumCellReadOnly()
        If chkAutoSum.Checked = True Then
            AutoSum(dgvUriageKubunData)
            AutoSum(dgvHiyoKubunData)
            AutoSum(dgvKankoGenkaData)
        End If
        bEdit = True
    End Sub

    Private Sub frmKengyoSeiriList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Pending cell edits are committed first so that a save writes what the user typed. Yes
        ' saves and keeps the form open if SaveData returns False, Cancel keeps it open, and No
        ' closes without saving.
        Dim Res As DialogResult

        'セルエディットを抜ける
        dgvUriageKubunData.EndEdit()
        dgvHiyoKubunData.EndEdit()
        dgvKankoGenkaData.EndEdit()

        'データを変更している場合、保存しますか？
        If bEdit Then
            Res = MessageBox.Show("編集されたデータを保存しますか？　", "データ保存", _
                                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
            If Res = Windows.Forms.DialogResult.Yes Then
                If SaveData() = False Then e.Cancel = True
            ElseIf Res = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmKengyoSeiriList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Minimised windows and loads in progress are skipped by leaving the Try block.
        Try
            'ロードが終わっていない場合は抜け番
            If Me.WindowState = FormWindowState.Minimized Or bLoad = True Then Exit Try

            ' AutoScroll is switched off while the panels move and switched back on afterwards.
            pnlBase.AutoScroll = False
            With pnlSheet
                If Me.WindowState = FormWindowState.Maximized Then
                    .Left = StartSheetPositionX
                    .Top = StartSheetPositionY
                Else
                    ' Centres the sheet when more than 40 px of margin fits, otherwise pins it at
                    ' 20: a 1000-wide pnlBase with an 800-wide sheet gives Left 100, while with a
                    ' 980-wide sheet 1000 is not above 1020, so Left is 20.
                    If pnlBase.Width > .Width + 40 Then
                        .Left = (pnlBase.Width - .Width) \ 2
                    Else
                        .Left = 20
                    End If
                    If pnlBase.Height > .Height + 40 Then
                        .Top = (pnlBase.Height - .Height) \ 2
                    Else
                        .Top = 20
                    End If
                    'サイズを戻したときに、影と被らないようにする処理
                    If .Left > 20 And .Top = 20 Then .Left = .Left - 8
                    If .Left = 20 And .Top > 20 Then .Top = .Top - 8
                    If .Left = 20 And .Top = 20 Then
                        .Left = 10
                        .Top = 10
                    End If
                End If
                ' pnlShadow sits 10 px to the right of and below the sheet.
                pnlShadow.Left = .Left + 10
                pnlShadow.Top = .Top + 10
            End With
            pnlBase.AutoScroll = True
        Catch ex As Exception
        End Try
    End Sub


End Class

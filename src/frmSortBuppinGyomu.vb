''' <summary>
''' Lets the user pick up to two sort keys, each with a direction, for one of two sheet kinds set
''' through SetMakeSheet. SetMakeSheet must run before InitSortCondition, which builds both key
''' lists from MakeSheet and then selects whatever matches the stored SortKeys and SortDirections.
''' SetSortCondition and GetSortCondition copy the stored conditions in and out. The Sort button
''' writes the user's choices back before hiding, while Cancel hides without writing them.
''' </summary>
Public Class frmSortBuppinGyomu
    Private MakeSheet As Integer                            'どの帳票を作成するのか？
    ''' <summary>
    ''' Only indices 0 and 1 are used here. Each holds the number from a combo entry, with -1
    ''' meaning no key.
    ''' </summary>
    Private SortKeys(2) As Integer                          'ソートキー
    ''' <summary>
    ''' Starts as SortOrder.None (zero), which InitSortCondition shows as ascending.
    ''' </summary>
    Private SortDirections(2) As System.Windows.Forms.SortOrder 'ソート方向

    Public WriteOnly Property SetMakeSheet() As Integer
        Set(ByVal MakeSheet_ As Integer)
            MakeSheet = MakeSheet_
        End Set
    End Property

    Private Sub frmSortBuppinGyomu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSortCondition()
    End Sub
    Private Sub cboKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKey0.SelectedIndexChanged, cboKey1.SelectedIndexChanged
        ' Index 0 is the blank entry and -1 is no selection, so the button is enabled only when at
        ' least one list holds a real key. This also runs when code changes the selection, as
        ' InitSortCondition and btnClear do.
        If cboKey0.SelectedIndex <= 0 And cboKey1.SelectedIndex <= 0 Then
            btnSort.Enabled = False
        Else
            btnSort.Enabled = True
        End If
    End Sub
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' A list left at -1 is stored by btnSort_Click as -1, the same as choosing the blank
        ' entry.
        cboKey0.SelectedIndex = -1
        cboKey1.SelectedIndex = -1
        rdoAscending0.Checked = True
        rdoDescending0.Checked = False
        rdoAscending1.Checked = True
        rdoDescending1.Checked = False
    End Sub

    Private Sub btnSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSort.Click
        'ソートキーの指定
        Try
            ' Value -1 comes from the blank entry and means no key at this priority; so does a
            ' cleared list (no item selected).
            SortKeys(0) = If(cboKey0.SelectedIndex < 0, -1, CType(cboKey0.SelectedItem, System.Collections.DictionaryEntry).Value)
            SortKeys(1) = If(cboKey1.SelectedIndex < 0, -1, CType(cboKey1.SelectedItem, System.Collections.DictionaryEntry).Value)

            If rdoAscending0.Checked = True Then
                'ソート方向の指定
                SortDirections(0) = Windows.Forms.SortOrder.Ascending
            Else
                SortDirections(0) = Windows.Forms.SortOrder.Descending
            End If

            If rdoAscending1.Checked = True Then
                SortDirections(1) = Windows.Forms.SortOrder.Ascending
            Else
                SortDirections(1) = Windows.Forms.SortOrder.Descending
            End If

            ' Hiding rather than closing keeps this instance and its stored conditions available
            ' to GetSortCondition.
            Me.Hide()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' SortKeys and SortDirections keep their old values, but the on-screen edits stay until
        ' InitSortCondition runs again.
        Me.Hide()
    End Sub

    Public Sub InitSortCondition()

        Try
            ' DropDownList blocks free text, so a selected item is always one of the
            ' DictionaryEntry items that btnSort_Click casts. DisplayMember shows each entry's
            ' Key.
            cboKey0.DropDownStyle = ComboBoxStyle.DropDownList
            cboKey0.DisplayMember = "Key"
            cboKey1.DropDownStyle = ComboBoxStyle.DropDownList
            cboKey1.DisplayMember = "Key"

            With cboKey0.Items
                .Clear()

                If MakeSheet = BUPPIN Then
                    .Add(New DictionaryEntry("", -1))
                    .Add(New DictionaryEntry("契約金額", 3))
                    .Add(New DictionaryEntry("納入年月日", 4))
                    .Add(New DictionaryEntry("契約締結年月日", 5))
                ElseIf MakeSheet = GYOMU Then
                    ' This list has one more entry than the BUPPIN list, so a stored 6 matches
                    ' index 4 here but nothing under BUPPIN, leaving that list unselected.
                    .Add(New DictionaryEntry("", -1))
                    .Add(New DictionaryEntry("契約金額", 3))
                    .Add(New DictionaryEntry("着工年月日", 4))
                    .Add(New DictionaryEntry("完成又は完成予定年月日", 5))
                    .Add(New DictionaryEntry("契約締結年月日", 6))
                End If
            End With

            With cboKey1.Items
                .Clear()
                If MakeSheet = BUPPIN Then
                    .Add(New DictionaryEntry("", -1))
                    .Add(New DictionaryEntry("契約金額", 3))
                    .Add(New DictionaryEntry("納入年月日", 4))
                    .Add(New DictionaryEntry("契約締結年月日", 5))
                ElseIf MakeSheet = GYOMU Then
                    .Add(New DictionaryEntry("", -1))
                    .Add(New DictionaryEntry("契約金額", 3))
                    .Add(New DictionaryEntry("着工年月日", 4))
                    .Add(New DictionaryEntry("完成又は完成予定年月日", 5))
                    .Add(New DictionaryEntry("契約締結年月日", 6))
                End If
            End With


            With cboKey0
                ' Values are unique within a list, so at most one index matches. With no match,
                ' such as the initial SortKeys value 0, the list stays at -1 after Clear.
                For I As Integer = 0 To .Items.Count - 1
                    If CInt(CType(.Items(I), System.Collections.DictionaryEntry).Value) = SortKeys(0) Then
                        .SelectedIndex = I
                    End If
                Next
            End With
            With cboKey1
                For I As Integer = 0 To .Items.Count - 1
                    If CInt(CType(.Items(I), System.Collections.DictionaryEntry).Value) = SortKeys(1) Then
                        .SelectedIndex = I
                    End If
                Next
            End With

            ' Anything other than Descending, including the initial None, is shown as ascending.
            If SortDirections(0) = Windows.Forms.SortOrder.Descending Then
                rdoAscending0.Checked = False
                rdoDescending0.Checked = True
            Else
                rdoAscending0.Checked = True
                rdoDescending0.Checked = False
            End If
            If SortDirections(1) = Windows.Forms.SortOrder.Descending Then
                rdoAscending1.Checked = False
                rdoDescending1.Checked = True
            Else
                rdoAscending1.Checked = True
                rdoDescending1.Checked = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    '■ソート条件の取得
    Public Sub GetSortCondition(ByRef iSortKey() As Integer, ByRef soSortDirections() As System.Windows.Forms.SortOrder)

        Try
            ' Callers must pass arrays with at least two elements, and the values are written into
            ' those arrays.
            For I As Integer = 0 To 1
                iSortKey(I) = SortKeys(I)
                soSortDirections(I) = SortDirections(I)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '■ソート条件の設定
    Public Sub SetSortCondition(ByVal iSortKey() As Integer, ByVal soSortDirections() As System.Windows.Forms.SortOrder)

        Try
            ' Only the fields change here. The lists and buttons show the new values once
            ' InitSortCondition runs, either from Load on first display or by a direct call.
            For I As Integer = 0 To 1
                SortKeys(I) = iSortKey(I)
                SortDirections(I) = soSortDirections(I)
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class

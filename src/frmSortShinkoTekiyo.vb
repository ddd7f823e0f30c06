''' <summary>
''' Lets the user choose up to three sort keys and directions from list columns that depend on
''' PrefCode. The caller sets PrefCode and may pass a previous condition through SetSortCondition
''' before showing the form; Load then calls InitSortCondition, which fills the three combo boxes
''' and reselects the stored keys. Sort stores the choices and hides the form, Cancel hides it with
''' the stored condition unchanged, and the caller reads the result with GetSortCondition.
''' </summary>
Public Class frmSortShinkoTekiyo
    ''' <summary>
    ''' 申請先コード。並べ替えキーの一覧（工事進行基準適用工事一覧表の列）を決める。表示前に設定する
    ''' </summary>
    Private PrefCode As Long
    ''' <summary>
    ''' Each slot is an index into the column code array, the same number as the chosen combo item's
    ''' Value; slots start at 0, which matches no item, so all keys show blank unless
    ''' SetSortCondition runs first.
    ''' </summary>
    Private SortKeys(3) As Integer                          'ソートキー（一覧表の列位置、-1 は指定なし）
    Private SortDirections(3) As System.Windows.Forms.SortOrder 'ソート方向

    Public WriteOnly Property SetPrefCode() As Long
        Set(ByVal PrefCode_ As Long)
            PrefCode = PrefCode_
        End Set
    End Property

    Private Sub frmSortShinkoTekiyo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitSortCondition()
    End Sub

    Private Function KeyCombos() As ComboBox()
        Return {cboKey0, cboKey1, cboKey2}
    End Function

    Private Function AscendingButtons() As RadioButton()
        Return {rdoAscending0, rdoAscending1, rdoAscending2}
    End Function

    Private Function DescendingButtons() As RadioButton()
        Return {rdoDescending0, rdoDescending1, rdoDescending2}
    End Function

    ''' <summary>
    ''' Index 0 is the blank entry and -1 is no selection, so Sort is enabled only while some combo
    ''' holds a real column.
    ''' </summary>
    Private Sub cboKey_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKey0.SelectedIndexChanged, cboKey1.SelectedIndexChanged, cboKey2.SelectedIndexChanged
        '空白以外のキーが一つでもあれば並べ替えられる
        btnSort.Enabled = cboKey0.SelectedIndex > 0 OrElse cboKey1.SelectedIndex > 0 OrElse cboKey2.SelectedIndex > 0
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        For I As Integer = 0 To 2
            ' Only the controls are reset; SortKeys keeps its values until Sort is pressed, so
            ' Cancel after Clear keeps the old condition.
            KeyCombos()(I).SelectedIndex = -1
            AscendingButtons()(I).Checked = True
            DescendingButtons()(I).Checked = False
        Next
    End Sub

    Private Sub btnSort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSort.Click
        Try
            For I As Integer = 0 To 2
                '選ばれていないキーは指定なし（-1）
                If KeyCombos()(I).SelectedIndex < 0 Then
                    SortKeys(I) = -1
                Else
                    SortKeys(I) = CInt(CType(KeyCombos()(I).SelectedItem, System.Collections.DictionaryEntry).Value)
                End If
                If AscendingButtons()(I).Checked Then
                    SortDirections(I) = Windows.Forms.SortOrder.Ascending
                Else
                    SortDirections(I) = Windows.Forms.SortOrder.Descending
                End If
            Next
            Me.Hide()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Public Sub InitSortCondition()
        Dim ColCode() As Integer = GetShinkoTekiyoColCode(PrefCode)

        Try
            For I As Integer = 0 To 2
                With KeyCombos()(I)
                    .DropDownStyle = ComboBoxStyle.DropDownList
                    .DisplayMember = "Key"
                    .Items.Clear()
                    .Items.Add(New DictionaryEntry("", -1))
                    '基準を除く一覧表の列（値は列位置）
                    For iCol As Integer = 1 To ColCode.Length - 1
                        ' Line breaks are stripped from each column name. With five column codes
                        ' the list is the blank entry plus four names valued 1 to 4.
                        .Items.Add(New DictionaryEntry(Replace(GetKojiIchiranColName(ColCode(iCol), PrefCode, SENYEN_ZEINUKI), vbCrLf, ""), iCol))
                    Next
                    For iItem As Integer = 0 To .Items.Count - 1
                        If CInt(CType(.Items(iItem), System.Collections.DictionaryEntry).Value) = SortKeys(I) Then
                            .SelectedIndex = iItem
                        End If
                    Next
                End With
                ' Only Descending checks the descending button, so None, the starting value, shows
                ' as ascending.
                DescendingButtons()(I).Checked = (SortDirections(I) = Windows.Forms.SortOrder.Descending)
                AscendingButtons()(I).Checked = Not DescendingButtons()(I).Checked
            Next
        Catch ex As Exception
        End Try
    End Sub

    '■ソート条件の取得
    Public Sub GetSortCondition(ByRef iSortKey() As Integer, ByRef soSortDirections() As System.Windows.Forms.SortOrder)
        Try
            For I As Integer = 0 To 2
                ' The caller's arrays need at least three elements; with a shorter one the error
                ' is absorbed by the Catch after the earlier slots are filled.
                iSortKey(I) = SortKeys(I)
                soSortDirections(I) = SortDirections(I)
            Next
        Catch ex As Exception
        End Try
    End Sub

    '■ソート条件の設定
    Public Sub SetSortCondition(ByVal iSortKey() As Integer, ByVal soSortDirections() As System.Windows.Forms.SortOrder)
        Try
            For I As Integer = 0 To 2
                SortKeys(I) = iSortKey(I)
                SortDirections(I) = soSortDirections(I)
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class

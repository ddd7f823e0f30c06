''' <summary>
''' Lets the user pick and order staff records in a checked list and passes the chosen ones on. On
''' load it fetches the records with GetSelectedShokuinData and adds one row for each non-blank
''' name. Each row's text comes from MakeChklstItem according to the show type, and its hidden value
''' is the record's index in the array. Initial ticks come either from the all-check flag or from
''' each record's bTarget, and the up and down buttons reorder rows. OK sends the ticked records, in
''' on-screen order, to SetShokuinList before hiding the form; both write-only properties must be
''' set before the form loads, since Load reads them.
''' </summary>
Public Class frmSelectShokuin

    ''' <summary>
    ''' Values for SetShowType; an unset show type (zero) means NameOnly, and any value outside
    ''' these also falls back to the plain trimmed name.
    ''' </summary>
    Public Enum chkLstShokuinFormatStyle
        NameOnly = 0
        SelSikakuAndSchool = 1
        SelSikakuAndKeikenCode = 2
    End Enum
    ''' <summary>
    ''' Row values are indexes into this array, so they keep pointing at the right record however
    ''' the rows are reordered.
    ''' </summary>
    Private ShokuinDataRec() As ShokuinDataRec
    Private sDlgTitle As String
    Private bAllCheck As Boolean
    Private iShowType As Integer

    ''' <summary>
    ''' Read only in Load, so it must be set before the form is first shown; when True every row
    ''' starts ticked and bTarget is ignored.
    ''' </summary>
    Public WriteOnly Property SetAllCheck() As Boolean
        Set(ByVal value As Boolean)
            bAllCheck = value
        End Set
    End Property
    ''' <summary>
    ''' Takes a chkLstShokuinFormatStyle value and is read by MakeChklstItem during Load, so set it
    ''' before showing the form.
    ''' </summary>
    Public WriteOnly Property SetShowType() As Integer
        Set(ByVal value As Integer)
            iShowType = value
        End Set
    End Property

    Private Sub frmSelectShokuin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Each row is a DictionaryEntry whose Key is the display text shown here and whose
            ' Value is the index into ShokuinDataRec.
            chkLstShokuin.DisplayMember = "Key"

            'リストボックスにセットするデータを取得
            GetSelectedShokuinData(ShokuinDataRec)

            'リストボックスにデータをセット
            Dim chkWork As CheckedListBox.ObjectCollection
            chkWork = chkLstShokuin.Items
            Dim int1 As Integer
            chkWork.Clear()
            ' Stops at Length - 2, so the array's last element is never listed; btnOK builds its
            ' result with the same spare trailing slot.
            For int1 = 0 To ShokuinDataRec.Length - 2
                '空白データは飛ばす
                If Len(Trim(ShokuinDataRec(int1).sName)) > 0 Then
                    ' The index is stored rather than the record, so a row still maps back to its
                    ' record after being moved.
                    chkWork.Add(New DictionaryEntry(MakeChklstItem(int1), int1))
                End If
            Next int1
            chkWork = Nothing

            'チェック項目にフラグが立っているものがあればセットする
            If bAllCheck Then
                For int1 = 0 To chkLstShokuin.Items.Count - 1
                    chkLstShokuin.SetItemChecked(int1, True)
                Next
            Else
                For int1 = 0 To chkLstShokuin.Items.Count - 1
                    ' Rows with blank names were skipped, so a row's position can differ from its
                    ' array index; the stored Value finds the record.
                    If ShokuinDataRec(CInt(CType(chkLstShokuin.Items(int1), DictionaryEntry).Value)).bTarget Then
                        chkLstShokuin.SetItemChecked(int1, True)
                    End If
                Next
            End If

            'フォームのタイトルを格納しておく
            sDlgTitle = Me.Text

            ' Selecting the first row fires SelectedIndexChanged, which sets the enabled state of
            ' the up and down buttons.
            chkLstShokuin.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the display text for record i in the layout chosen by iShowType; any exception yields
    ''' an empty string.
    ''' </summary>
    Private Function MakeChklstItem(ByVal i As Integer) As String
        Dim ret As String
        Dim sName As String
        Dim sSenkou1 As String
        Dim sSenkou2 As String
        Dim sKeikenGyoshu As String
        Dim buf_size As Integer
        Dim buf() As Byte
        Dim buf_pre As String

        Dim myEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        sSenkou1 = ""
        sSenkou2 = ""
        sKeikenGyoshu = ""

        Try
            Select Case iShowType
                Case chkLstShokuinFormatStyle.SelSikakuAndSchool
                    '職員名,有資格1,有資格2,学校名(有資格が001(介護福祉士)の卒業学校名)
                    With ShokuinDataRec(i)
                        ' Only codes 001, 002 and 099 are shown, and the first qualifying code
                        ' fills column one, so if only SelSikaku(1) qualifies it moves to column
                        ' one and column two stays blank.
                        If .SelSikaku(0) = "001" _
                            Or .SelSikaku(0) = "002" _
                            Or .SelSikaku(0) = "099" Then
                            sSenkou1 = .SelSikaku(0)
                        End If
                        If .SelSikaku(1) = "001" _
                            Or .SelSikaku(1) = "002" _
                            Or .SelSikaku(1) = "099" Then
                            If .SelSikaku(0) = "001" _
                                Or .SelSikaku(0) = "002" _
                                Or .SelSikaku(0) = "099" Then
                                sSenkou2 = .SelSikaku(1)
                            Else
                                sSenkou1 = .SelSikaku(1)
                            End If
                        End If

                        ' Full-width spaces become single-byte spaces so the name's Shift_JIS
                        ' width is predictable.
                        sName = Replace(.sName, "　", " ")
                        buf_size = myEnc.GetByteCount(sName)
                        buf_pre = sName

                        ' Names of 14 or more bytes are cut to 13 bytes, and a double-byte
                        ' character split by the cut decodes differently from the original and is
                        ' dropped. Example: seven double-byte characters make 14 bytes; 13 bytes
                        ' decode to six whole characters plus a fragment, the fragment is removed,
                        ' and 12 bytes remain.
                        If buf_size >= 14 Then
                            buf = myEnc.GetBytes(sName)

                            sName = myEnc.GetString(buf, 0, 14 - 1)
                            If buf_pre(sName.Length - 1) <> sName(sName.Length - 1) Then
                                If sName.Length > 0 Then
                                    sName = sName.Substring(0, sName.Length - 1)
                                End If
                            End If

                            buf_size = System.Text.Encoding.GetEncoding("Shift-JIS").GetByteCount(sName)
                        End If

                        ' Pads to 14 bytes with single-byte spaces: a 12-byte result from the
                        ' example above gets 2 spaces, and a 13-byte single-byte cut gets 1.
                        sName = sName & Space(14 - buf_size)

                        ' Qualification codes are left-aligned in four-character fields, followed
                        ' by the school and specialty joined by a space.
                        ret = String.Format( _
                            "{0} {1,-4} {2,-4}  {3}", _
                            sName, sSenkou1, sSenkou2, _
                            .sSchool & " " & .sSenkou)
                    End With
                Case chkLstShokuinFormatStyle.SelSikakuAndKeikenCode
                    '職員名,有資格1,有資格2,経験業種(有資格含む)
                    With ShokuinDataRec(i)
                        Dim int1 As Integer

                        ' Merges qualification codes into at most 001 and 002: code 1 sets column
                        ' one to 001 and pushes an existing 002 into column two as ,002, while
                        ' code 2 adds ,002 after 001 or else sets 002. Example: codes {2, 1} first
                        ' give 002, then 001 with ,002, shown as 001,002.
                        For int1 = 0 To .SikakuCode.Length - 1
                            If .SikakuCode(int1) = 1 Then
                                '第２種以上
                                If sSenkou1 = "002" Then
                                    sSenkou2 = ",002"
                                End If
                                sSenkou1 = "001"
                            ElseIf .SikakuCode(int1) = 2 Then
                                '訪問以上
                                If sSenkou1 = "001" Then
                                    sSenkou2 = ",002"
                                Else
                                    sSenkou1 = "002"
                                End If
                            End If
                        Next int1
                        ' Selected qualifications are merged by the same rule, so a code already
                        ' found above is not repeated.
                        If .SelSikaku(0) = "001" Or .SelSikaku(1) = "001" Then
                            'サービス提供責任者
                            If sSenkou1 = "002" Then
                                sSenkou2 = ",002"
                            End If
                            sSenkou1 = "001"
                        ElseIf .SelSikaku(0) = "002" Or .SelSikaku(1) = "002" Then
                            'サービス提供責任者以外（サービス提供事務所：居宅介護・訪問介護）
                            If sSenkou1 = "001" Then
                                sSenkou2 = ",002"
                            Else
                                sSenkou1 = "002"
                            End If
                        End If

                        ' Builds a comma-separated list of short names for positive experience
                        ' codes; code 29 is shown with code 30's name, and the trailing comma is
                        ' removed afterwards.
                        For int1 = 0 To .KeikenCode.Length - 1
                            If .KeikenCode(int1) > 0 Then
                                If .KeikenCode(int1) = 29 Then
                                    '居宅介護,重度訪問介護も含む
                                    sKeikenGyoshu = sKeikenGyoshu & GetGyoshuNameShort(30) & ","
                                Else
                                    sKeikenGyoshu = sKeikenGyoshu & GetGyoshuNameShort(.KeikenCode(int1)) & ","
                                End If
                            End If
                        Next int1
                        If Len(sKeikenGyoshu) >= 1 Then
                            sKeikenGyoshu = sKeikenGyoshu.Remove(sKeikenGyoshu.Length - 1)
                        End If


                        sName = Replace(.sName, "　", " ")
                        buf_size = myEnc.GetByteCount(sName)
                        buf_pre = sName

                        If buf_size >= 14 Then
                            buf = myEnc.GetBytes(sName)

                            sName = myEnc.GetString(buf, 0, 14 - 1)
                            If buf_pre(sName.Length - 1) <> sName(sName.Length - 1) Then
                                If sName.Length > 0 Then
                                    sName = sName.Substring(0, sName.Length - 1)
                                End If
                            End If

                            buf_size = System.Text.Encoding.GetEncoding("Shift-JIS").GetByteCount(sName)
                        End If

                        sName = sName & Space(14 - buf_size)

                        ' Column one is three characters wide and the ,002 field follows it
                        ' directly, so a combined value reads 001,002 without a gap.
                        ret = String.Format( _
                            "{0} {1,-3}{2,-4}    {3}", _
                            sName, sSenkou1, sSenkou2, _
                            sKeikenGyoshu)
                    End With
                Case Else
                    ' NameOnly and any other show type show only the trimmed name, with no
                    ' padding.
                    ret = Trim(ShokuinDataRec(i).sName)
            End Select

            Return ret
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Keeps the move buttons in step with the selection: Up is off at the first row or with
    ''' nothing selected, and Down is off at the last row or with nothing selected.
    ''' </summary>
    Private Sub chkLstShokuin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLstShokuin.SelectedIndexChanged
        Try
            With chkLstShokuin
                If .SelectedIndex <= 0 Then
                    btnUp.Enabled = False
                Else
                    btnUp.Enabled = True
                End If
                If .SelectedIndex < 0 _
                    OrElse .SelectedIndex >= (.Items.Count - 1) Then
                    btnDown.Enabled = False
                Else
                    btnDown.Enabled = True
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        Try
            Dim int1 As Integer
            For int1 = 0 To chkLstShokuin.Items.Count - 1
                chkLstShokuin.SetItemChecked(int1, True)
            Next int1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnReleaseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReleaseAll.Click
        Try
            Dim int1 As Integer
            For int1 = 0 To chkLstShokuin.Items.Count - 1
                chkLstShokuin.SetItemChecked(int1, False)
            Next int1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Swaps the selected row with the one above, carrying each row's tick with it. The upper row's
    ''' entry and tick are saved before it is overwritten, and moving the selection re-runs the
    ''' button enabling.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Try
            Dim int1 As Integer
            Dim int2 As Integer
            Dim bCheck As Boolean
            Dim temp As DictionaryEntry
            With chkLstShokuin
                int1 = .SelectedIndex
                If int1 > 0 Then
                    int2 = int1 - 1
                    temp = .Items(int2)
                    bCheck = .GetItemChecked(int2)
                    .Items.Item(int2) = .Items.Item(int1)
                    .SelectedIndex = int2
                    .SetItemChecked(int2, .GetItemChecked(int1))
                    .Items.Item(int1) = temp
                    .SetItemChecked(int1, bCheck)

                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click for the row below; the guard rejects both no selection and the last
    ''' row.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Try
            Dim int1 As Integer
            Dim int2 As Integer
            Dim bCheck As Boolean
            Dim temp As DictionaryEntry
            With chkLstShokuin
                int1 = .SelectedIndex
                If int1 > -1 AndAlso int1 < (.Items.Count - 1) Then
                    int2 = int1 + 1
                    temp = .Items(int2)
                    bCheck = .GetItemChecked(int2)
                    .Items.Item(int2) = .Items.Item(int1)
                    .SelectedIndex = int2
                    .SetItemChecked(int2, .GetItemChecked(int1))
                    .Items.Item(int1) = temp
                    .SetItemChecked(int1, bCheck)

                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Collects the ticked records in current on-screen order through each row's stored index. The
    ''' array starts with two slots and grows so that n ticks give n + 1 elements (two when nothing
    ''' is ticked), always leaving an empty last slot to match the element Load leaves unread.
    ''' Example: three ticks give a four-element array.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim int1 As Integer
            Dim int2 As Integer
            Dim int_tmp As Integer
            Dim tmp_ary() As ShokuinDataRec

            int_tmp = 0
            ReDim tmp_ary(1)
            For Each int1 In Me.chkLstShokuin.CheckedIndices
                int_tmp += 1
                If int_tmp > 1 Then
                    ReDim Preserve tmp_ary(int_tmp)
                End If
                int2 = CType(chkLstShokuin.Items(int1), DictionaryEntry).Value
                tmp_ary(int_tmp - 1) = ShokuinDataRec(int2)
            Next

            ' The form is hidden rather than closed after the result is handed on, so the same
            ' instance can be shown again.
            SetShokuinList(tmp_ary)
            Me.Hide()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Hides the form without passing any selection to SetShokuinList.
        Me.Hide()
    End Sub


End Class

' Builds the columns of the equipment list grid and tailors each drop-down list and column kind to
' the current PrefCode. First it fills small two-column DataTables, each with a Display text and
' an integer Value, to serve as drop-down sources. It then walks ColCode from 0 to MaxColNum - 1
' and adds one grid column per code, except code 21 (two columns) and code 25 (three columns),
' taking headers and widths from GetKikaiIchiranColName and GetKikaiIchiranColWidth. Once the
' columns exist it scales sizes by the screen DPI and stores the total visible width in the form
' field DgvWidth. Columns bind by name through DataPropertyName, so data later given to the grid
' must supply columns named after these codes and after the sColCheckName and sColSonryoCode
' names; Option Strict Off lets the code assign ColCode values to string properties and Single
' products to Integer sizes without explicit conversions.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must run before the grid receives data: AutoGenerateColumns is off, so only the columns
    ''' created here appear. Columns are appended without clearing the collection, so a second call
    ''' would add a second full set. Any exception is caught and only the cursor is restored, so
    ''' columns added before the failure stay in the grid and DgvWidth keeps its previous value.
    ''' </summary>
    Private Sub InitDgvKikaiIchiranData()

        Try
            ' The wait cursor is reset on both the normal path and the error path below.
            Cursor.Current = Cursors.WaitCursor

            'データテーブル作成
            Dim dKikaiType As DataTable
            Dim MachineTypeRow As DataRowCollection
            ' Every lookup table has the same shape: Display is the text shown in the drop-down
            ' and Value is the integer stored in the bound cell. If a bound cell holds a value
            ' absent from its column's list, the DataGridView raises its DataError event, so each
            ' list must cover every code the loaded data can contain.
            dKikaiType = New DataTable(tFld_MachineType)
            With dKikaiType
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                MachineTypeRow = .Rows
                ' The empty-text row with Value 0 makes an unset machine type show as a blank cell
                ' instead of an unknown value; the same first row opens every table below.
                MachineTypeRow.Add(New Object() {"", 0})
                MachineTypeRow.Add(New Object() {"ショベル系掘削機", 1})
                MachineTypeRow.Add(New Object() {"ブルドーザー", 2})
                MachineTypeRow.Add(New Object() {"トラクターショベル", 3})
                MachineTypeRow.Add(New Object() {"モーターグレーダー", 4})
                ' PrefCode 44 gets seven more types numbered 5 to 11, while other PrefCodes use 5
                ' and 6 for different machines. The same stored number therefore reads
                ' differently: 6 shows as ダンプフルトレーラ under 44 but as 移動式クレーン elsewhere, and a
                ' stored 7 has no entry outside 44.
                If PrefCode = 44 Then
                    MachineTypeRow.Add(New Object() {"ダンプ", 5})
                    MachineTypeRow.Add(New Object() {"ダンプフルトレーラ", 6})
                    MachineTypeRow.Add(New Object() {"ダンプセミトレーラ", 7})
                    MachineTypeRow.Add(New Object() {"移動式クレーン", 8})
                    MachineTypeRow.Add(New Object() {"締固め用機械", 9})
                    MachineTypeRow.Add(New Object() {"解体用機械", 10})
                    MachineTypeRow.Add(New Object() {"高所作業車", 11})
                Else
                    MachineTypeRow.Add(New Object() {"大型ダンプ車", 5})
                    MachineTypeRow.Add(New Object() {"移動式クレーン", 6})
                End If
            End With

            Dim dShoyuLease As DataTable
            Dim ShoyuRow As DataRowCollection
            dShoyuLease = New DataTable(tFld_ShoyuLease)
            With dShoyuLease
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))

                ShoyuRow = .Rows
                ShoyuRow.Add(New Object() {"", 0})
                ' This chain uses Or rather than OrElse, so every comparison is evaluated; with
                ' plain integer tests that only costs time. Values 1 and 2 mean the same in every
                ' branch and only their labels change, while PrefCode 28 alone offers a third
                ' choice, レンタル with Value 3.
                If PrefCode = 103 Or PrefCode = 105 Or PrefCode = 106 Or PrefCode = 107 Or PrefCode = 108 Or PrefCode = 21 Or PrefCode = 23 Or PrefCode = 24 _
                    Or PrefCode = 14 Or PrefCode = 12 Or PrefCode = 26 Or PrefCode = 22 Or PrefCode = 19 Or PrefCode = 101 Or PrefCode = 7 Or PrefCode = 3 Or PrefCode = 5 Or PrefCode = 32 Then
                    ShoyuRow.Add(New Object() {"自社所有", 1})
                    ShoyuRow.Add(New Object() {"リース", 2})
                ElseIf (PrefCode = 10) Then
                    ShoyuRow.Add(New Object() {"所有", 1})
                    ShoyuRow.Add(New Object() {"リース等", 2})
                ElseIf (PrefCode = 28) Then
                    ShoyuRow.Add(New Object() {"所有", 1})
                    ShoyuRow.Add(New Object() {"リース", 2})
                    ShoyuRow.Add(New Object() {"レンタル", 3})
                Else
                    ShoyuRow.Add(New Object() {"所有", 1})
                    ShoyuRow.Add(New Object() {"リース", 2})
                End If
            End With

            Dim dJidoKoshin As DataTable
            Dim JidoKoshinRow As DataRowCollection
            dJidoKoshin = New DataTable(tFld_JidoKoshin)
            With dJidoKoshin
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                JidoKoshinRow = .Rows
                JidoKoshinRow.Add(New Object() {"", 0})
                JidoKoshinRow.Add(New Object() {"有", 1})
                JidoKoshinRow.Add(New Object() {"無", 2})
            End With

            Dim dSelfCheck As DataTable
            Dim SelfCheckRow As DataRowCollection
            dSelfCheck = New DataTable(tFld_SelfCheck)
            With dSelfCheck
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                SelfCheckRow = .Rows
                SelfCheckRow.Add(New Object() {"", 0})
                ' PrefCode 106 and 36 split 有 by who inspects (3, 4), as their load and paste do.
                If PrefCode = 106 Or PrefCode = 36 Then
                    SelfCheckRow.Add(New Object() {"有（検査業者検査）", 3})
                    SelfCheckRow.Add(New Object() {"有（事業内検査）", 4})
                Else
                    SelfCheckRow.Add(New Object() {"有", 1})
                End If
                ' 無 is added after the branch, so it is always last in the drop-down and always
                ' has Value 2. For PrefCode 106 or 36 the list holds 0, 3, 4, 2 in that order and
                ' contains no 1.
                SelfCheckRow.Add(New Object() {"無", 2})
            End With

            Dim dMoushidesho As DataTable
            Dim MoushidechoRow As DataRowCollection
            dMoushidesho = New DataTable(tFld_Moushidesho)
            With dMoushidesho
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                MoushidechoRow = .Rows
                MoushidechoRow.Add(New Object() {"", 0})
                MoushidechoRow.Add(New Object() {"有", 1})
                MoushidechoRow.Add(New Object() {"無", 2})
            End With

            Dim dHaiGas As DataTable
            Dim HaiGasRow As DataRowCollection
            dHaiGas = New DataTable(tFld_HaiGas)
            With dHaiGas
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                HaiGasRow = .Rows
                HaiGasRow.Add(New Object() {"", 0})
                ' Values 1 to 4 follow the order of the listed standards, so a higher stored
                ' number means a later standard.
                HaiGasRow.Add(New Object() {"規制対象外", 1})
                HaiGasRow.Add(New Object() {"第1次基準", 2})
                HaiGasRow.Add(New Object() {"第2次基準", 3})
                HaiGasRow.Add(New Object() {"オフ、第3次基準", 4})
            End With

            Dim dOnRoad As DataTable
            Dim OnRoadCarRow As DataRowCollection
            dOnRoad = New DataTable(tFld_OnRoad)
            With dOnRoad
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                OnRoadCarRow = .Rows
                OnRoadCarRow.Add(New Object() {"", 0})
                OnRoadCarRow.Add(New Object() {"オンロード車", 1})
                OnRoadCarRow.Add(New Object() {"オフロード車", 2})
            End With

            Dim dCheckRecord As DataTable
            Dim CheckRecordRow As DataRowCollection
            dCheckRecord = New DataTable(tFld_CheckRecord)
            With dCheckRecord
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                CheckRecordRow = .Rows
                CheckRecordRow.Add(New Object() {"", 0})
                CheckRecordRow.Add(New Object() {"有", 1})
                CheckRecordRow.Add(New Object() {"無", 2})
            End With

            Dim dZennenShinsa As DataTable
            Dim ZennenShinsaRow As DataRowCollection
            dZennenShinsa = New DataTable(tFld_ZennenShinsa)
            ' The table is always created but gets columns and rows only for PrefCode 26. Its only
            ' user is the code-44 combo column, which is likewise built only when PrefCode is 26,
            ' so the empty table is never bound to a column.
            If PrefCode = 26 Then
                With dZennenShinsa
                    .Columns.Add("Display", GetType(String))
                    .Columns.Add("Value", GetType(Integer))
                    ZennenShinsaRow = .Rows
                    ZennenShinsaRow.Add(New Object() {"", 0})
                    ZennenShinsaRow.Add(New Object() {"有", 1})
                    ZennenShinsaRow.Add(New Object() {"無", 2})
                End With
            End If

            Dim dJikaEigyo As DataTable
            Dim JikaEigyoRow As DataRowCollection
            dJikaEigyo = New DataTable(tFld_JikaEigyo)
            With dJikaEigyo
                .Columns.Add("Display", GetType(String))
                .Columns.Add("Value", GetType(Integer))
                JikaEigyoRow = .Rows
                JikaEigyoRow.Add(New Object() {"", 0})
                ' Value 1 is 自家 and 2 is 営業, following the same 1/2 pairing the other two-choice
                ' lists use.
                JikaEigyoRow.Add(New Object() {"自家", 1})
                JikaEigyoRow.Add(New Object() {"営業", 2})
            End With

            'DataGridView Properties Set
            With dgvKikaiIchiranData
                'DataGridView Format Set
                .AutoGenerateColumns = False
                ' The header row is fixed at 70 pixels and users can't drag it. Neither this
                ' height nor RowHeadersWidth 55 is touched by the DPI scaling further down.
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .ColumnHeadersHeight = 70
                .AllowUserToDeleteRows = False  ' 行削除無効
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .RowHeadersWidth = 55
                ' With header visual styles off, header cells draw with the grid's own border and
                ' colour settings instead of the system theme; this lets GridColor and the single
                ' borders show in the headers.
                .EnableHeadersVisualStyles = False
                .GridColor = Color.Black
                .RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
                ' Copying selected cells puts only their values on the clipboard, with no header
                ' row, so pasted blocks line up with data rows.
                .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText

                '列追加
                Dim i As Integer
                ' i is a position in ColCode, not a grid column index. Codes 21 and 25 add extra
                ' columns, so each case refers to the column it just added as Columns.Count - 1
                ' instead of Columns(i).
                For i = 0 To MaxColNum - 1
                    ' Codes with a lookup table become combo columns and yes/no flags become
                    ' checkbox columns. Codes 21 and 25 expand into several columns, and every
                    ' other code falls to a plain text column.
                    Select Case ColCode(i)
                        Case 1  '機械の種類
                            Dim machinetype As New DataGridViewComboBoxColumn
                            With machinetype
                                ' DataPropertyName and Name both take the text of the code. The
                                ' bound data must therefore have a column with that name, and
                                ' other code can find this grid column by the same code.
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dKikaiType
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                ' The drop-down button is drawn only in the current cell; every
                                ' other cell of the column looks like plain centred text.
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(machinetype)
                            ' Every combo and checkbox column is locked against user resizing, so
                            ' its width stays exactly as set here and scaled below.
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 5  '自己所有営業
                            Dim ShoyuLease As New DataGridViewComboBoxColumn
                            With ShoyuLease
                                ' Stored values 1 and 2 show with the PrefCode-specific wording
                                ' chosen for dShoyuLease above.
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dShoyuLease
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(ShoyuLease)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 10 '自動更新
                            Dim JidoKoshin As New DataGridViewComboBoxColumn
                            With JidoKoshin
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dJidoKoshin
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(JidoKoshin)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 15 '自己点検
                            Dim SelfCheck As New DataGridViewComboBoxColumn
                            With SelfCheck
                                ' For PrefCode 106 or 36 this column accepts 3 and 4 instead of 1,
                                ' as set up in dSelfCheck.
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dSelfCheck
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(SelfCheck)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 19 '目視点検
                            Dim Moushidesho As New DataGridViewComboBoxColumn
                            With Moushidesho
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dMoushidesho
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(Moushidesho)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 26 '排ガス
                            Dim HaiGas As New DataGridViewComboBoxColumn
                            With HaiGas
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dHaiGas
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(HaiGas)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 30 '車番(型式)
                            Dim OnRoadCar As New DataGridViewComboBoxColumn
                            With OnRoadCar
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dOnRoad
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(OnRoadCar)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 33 '点検記録
                            Dim CheckRecord As New DataGridViewComboBoxColumn
                            With CheckRecord
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dCheckRecord
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(CheckRecord)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 21
                            ' Code 21 yields two grid columns. The first is an unlabelled 20-pixel
                            ' checkbox bound to sColCheckName, and the second is the text column
                            ' bound to the code. The checkbox width is fixed here instead of
                            ' coming from GetKikaiIchiranColWidth, but the DPI loop still scales
                            ' it, so it becomes 25 at 120 DPI.
                            Dim ChecKBiko As New DataGridViewCheckBoxColumn
                            With ChecKBiko
                                .DataPropertyName = sColCheckName
                                .Name = sColCheckName
                                .HeaderText = ""
                                .Width = 20
                                ' Checkbox columns in this grid map checked to the string "1" and
                                ' unchecked to the string "2", following the 1 = 有, 2 = 無
                                ' numbering of the lookup tables; these are strings, while combo
                                ' columns hold the integer Values.
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            dgvKikaiIchiranData.Columns.Add(ChecKBiko)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                            Dim TxtBiko As New DataGridViewTextBoxColumn()
                            With TxtBiko
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                ' Sorting is disabled on this text column, as on every text column
                                ' built in this routine.
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                            End With
                            dgvKikaiIchiranData.Columns.Add(TxtBiko)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 29 '休止中
                            ' Code 29 is a plain flag column using the same "1"/"2" mapping, sized
                            ' from the width helper like the other flags.
                            Dim chkCheckTarget As New DataGridViewCheckBoxColumn()
                            With chkCheckTarget
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            dgvKikaiIchiranData.Columns.Add(chkCheckTarget)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 34
                            Dim chkHasei As New DataGridViewCheckBoxColumn()
                            With chkHasei
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            dgvKikaiIchiranData.Columns.Add(chkHasei)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 37
                            Dim chkSubmitPic As New DataGridViewCheckBoxColumn()
                            With chkSubmitPic
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                ' The code-37 column is added hidden. It still takes a grid
                                ' position and binds its field, but it contributes nothing to
                                ' DgvWidth.
                                .Visible = False
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            dgvKikaiIchiranData.Columns.Add(chkSubmitPic)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 25         '施工管理技士等
                            ' Code 25 produces three adjacent text columns with blank headers: the
                            ' first two are bound to sColSonryoCode1Name and sColSonryoCode2Name,
                            ' and the third to the code itself. Each gets the full width returned
                            ' for code 25, so a width of 40 makes the group 120 wide before DPI
                            ' scaling.
                            Dim SonryoCode1 As New DataGridViewTextBoxColumn()
                            With SonryoCode1
                                .DataPropertyName = sColSonryoCode1Name
                                .Name = sColSonryoCode1Name
                                .HeaderText = ""
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(SonryoCode1)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                            Dim SonryoCode2 As New DataGridViewTextBoxColumn()
                            With SonryoCode2
                                .DataPropertyName = sColSonryoCode2Name
                                .Name = sColSonryoCode2Name
                                .HeaderText = ""
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(SonryoCode2)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                            Dim SonryoCode3 As New DataGridViewTextBoxColumn()
                            With SonryoCode3
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = ""
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(SonryoCode3)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 44     '前年度自主検査
                            ' The column name and binding are the same in both branches, but the
                            ' kind differs. Under PrefCode 26 the combo expects the integer Values
                            ' 0, 1 and 2 from dZennenShinsa. Elsewhere the checkbox matches the
                            ' strings "1" and "2".
                            If (PrefCode = 26) Then ' 京都の場合はコンボボックス
                                Dim ZennenShinsa As New DataGridViewComboBoxColumn
                                With ZennenShinsa
                                    .DataPropertyName = ColCode(i)
                                    'データソース設定します（デフォルトはヌル）
                                    .DataSource = dZennenShinsa
                                    'データソースのValueにしますメンバー
                                    .ValueMember = "Value"
                                    'データソースのDisplayにしますメンバー
                                    .DisplayMember = "Display"
                                    .Name = ColCode(i)
                                    .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                    .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                    .DisplayStyleForCurrentCellOnly = True
                                    .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                End With
                                dgvKikaiIchiranData.Columns.Add(ZennenShinsa)
                                dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            Else    ' 京都以外はチェックボックス
                                Dim chkZennenShinsa As New DataGridViewCheckBoxColumn()
                                With chkZennenShinsa
                                    .DataPropertyName = ColCode(i)
                                    .Name = ColCode(i)
                                    .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                    .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                    .TrueValue = "1"
                                    .FalseValue = "2"
                                End With
                                dgvKikaiIchiranData.Columns.Add(chkZennenShinsa)
                                dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            End If

                        Case 48         '外注
                            ' Code 48 is another "1"/"2" flag column; its header text depends on
                            ' PrefCode through GetKikaiIchiranColName.
                            Dim chkChuki1 As New DataGridViewCheckBoxColumn()
                            With chkChuki1
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            dgvKikaiIchiranData.Columns.Add(chkChuki1)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 49         '自主
                            Dim chkJishu As New DataGridViewCheckBoxColumn()
                            With chkJishu
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .TrueValue = "1"
                                .FalseValue = "2"
                            End With
                            dgvKikaiIchiranData.Columns.Add(chkJishu)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case 55      '自家営業
                            ' The combo binds to dJikaEigyo, so the cell stores 0, 1 or 2 and
                            ' shows the matching text.
                            Dim Jika_Eigyo As New DataGridViewComboBoxColumn
                            With Jika_Eigyo
                                .DataPropertyName = ColCode(i)
                                'データソース設定します（デフォルトはヌル）
                                .DataSource = dJikaEigyo
                                'データソースのValueにしますメンバー
                                .ValueMember = "Value"
                                'データソースのDisplayにしますメンバー
                                .DisplayMember = "Display"
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                .DisplayStyleForCurrentCellOnly = True
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End With
                            dgvKikaiIchiranData.Columns.Add(Jika_Eigyo)
                            dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False

                        Case Else
                            ' This default branch covers every code not listed above, giving a
                            ' centred, wrapping, unsortable text column.
                            Dim txtColumn As New DataGridViewTextBoxColumn()
                            With txtColumn
                                .DataPropertyName = ColCode(i)
                                .Name = ColCode(i)
                                .HeaderText = GetKikaiIchiranColName(ColCode(i), PrefCode)
                                .Width = GetKikaiIchiranColWidth(ColCode(i), PrefCode)
                                ' The hidden codes are 0, 35, 36, 38 to 42, 52 and 53. They stay
                                ' bound, so their values travel with each row, but they take no
                                ' width in DgvWidth.
                                If (ColCode(i) = 0) Then
                                    .Visible = False
                                End If
                                If (ColCode(i) = 35) OrElse (ColCode(i) = 36) Then
                                    .Visible = False    ' 自主・外注点検の入力モードⅠ,Ⅱ列
                                End If
                                If (ColCode(i) = 38) OrElse (ColCode(i) = 39) OrElse (ColCode(i) = 40) OrElse (ColCode(i) = 41) OrElse (ColCode(i) = 42) Then
                                    .Visible = False    ' 非表示
                                End If
                                If (ColCode(i) = 52) OrElse (ColCode(i) = 53) Then
                                    .Visible = False    ' 非表示
                                End If
                                .SortMode = DataGridViewColumnSortMode.NotSortable
                                .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                                .DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            End With
                            dgvKikaiIchiranData.Columns.Add(txtColumn)
                            ' Among text columns only codes 6, 7, 8, 9, 14, 35, 50 and 51 get
                            ' locked widths; all other text columns stay user-resizable, unlike
                            ' the combo and checkbox columns above. Code 35 is both hidden and
                            ' locked.
                            If (ColCode(i) = 6) OrElse (ColCode(i) = 7) OrElse (ColCode(i) = 8) OrElse (ColCode(i) = 9) OrElse (ColCode(i) = 14) OrElse (ColCode(i) = 35) _
                                OrElse (ColCode(i) = 50) OrElse (ColCode(i) = 51) Then
                                dgvKikaiIchiranData.Columns(dgvKikaiIchiranData.Columns.Count - 1).Resizable = DataGridViewTriState.False
                            End If
                    End Select
                Next i

                Dim ChkDpi As Graphics
                ' CreateGraphics reads the form's current DPI, and dividing by 96 gives the scale
                ' relative to a 100% display: 120 DPI gives 1.25 and 144 DPI gives 1.5. Sizes set
                ' above are therefore treated as 96-DPI pixel values.
                ChkDpi = CreateGraphics()
                Dim hRatio As Single = ChkDpi.DpiY / 96
                Dim wRatio As Single = ChkDpi.DpiX / 96

                ' DataGridViewRowTemplateの高さ変更
                dgvKikaiIchiranData.RowTemplate.Height *= hRatio
                ' DataGridViewの行の高さ変更
                For i = 0 To dgvKikaiIchiranData.Rows.Count - 1
                    ' The row template change above applies to rows created later, and this loop
                    ' resizes any rows that already exist. The Integer height times the Single
                    ' ratio is converted back to Integer with banker's rounding, so a height of 22
                    ' at 1.25 gives 27.5, which becomes 28.
                    dgvKikaiIchiranData.Rows(i).Height *= hRatio
                Next

                ' DataGridViewの列の幅変更
                For i = 0 To dgvKikaiIchiranData.Columns.Count - 1
                    ' Every column is scaled, hidden ones included. For example, a width of 80 at
                    ' 1.25 becomes 100.
                    dgvKikaiIchiranData.Columns(i).Width *= wRatio
                Next

                ' グラフィックスオブジェクト破棄
                ChkDpi.Dispose()

                ' DgvWidth starts from the unscaled row header width, adds the scaled width of
                ' each visible column, then adds 20. With visible columns of 100 and 125 this
                ' gives 55 + 225 + 20 = 300. Hidden columns such as codes 0 and 37 are left out.
                DgvWidth = dgvKikaiIchiranData.RowHeadersWidth
                For i = 0 To dgvKikaiIchiranData.Columns.Count - 1
                    If dgvKikaiIchiranData.Columns(i).Visible = True Then DgvWidth = DgvWidth + dgvKikaiIchiranData.Columns(i).Width
                Next i
                DgvWidth = DgvWidth + 20

            End With

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The error itself is neither reported nor rethrown; only the cursor is put back.
            Cursor.Current = Cursors.Default

        End Try


    End Sub


End Class

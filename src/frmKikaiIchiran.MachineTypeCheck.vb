Partial Public Class frmKikaiIchiran
    Inherits System.Windows.Forms.Form

#Region "フォーム独自関数"
    '*********************************************************************************
    '機能：機械の種類の値を制御する関数
    '
    '   引数： dgv        : 対象のデータグリッド
    '          RowIndex   : 対象のデータグリッドの行座標
    '*********************************************************************************
    Private Sub CheckMachineTypeSelected(ByRef dgv As DataGridView, ByVal RowIndex As Integer)

        ' Sets the look of one row after its machine type changes. A cell is shown as enabled with
        ' SystemColors.Window and greyed out with SystemColors.AppWorkspace. Only columns 55 and
        ' 49 also have their ReadOnly flag switched. Every other cell here changes colour only,
        ' and its ReadOnly state is left as it was. Any exception, such as a column name missing
        ' from the grid or a RowIndex out of range, leaves through the empty Catch, and cells
        ' already changed before it keep their new state.
        Try
            ' Only these six PrefCode values get any handling. For every other value the row is
            ' returned as it is, not reset.
            If PrefCode <> 28 AndAlso PrefCode <> 29 AndAlso PrefCode <> 33 AndAlso PrefCode <> 35 AndAlso PrefCode <> 15 AndAlso PrefCode <> 5 Then
                ' Returning here happens before column "1" is read, so for any other PrefCode
                ' nothing on the row is read or written and a grid without the named columns
                ' cannot throw. For example, a PrefCode of 30 leaves every colour, lock and value
                ' on the row as it was.
                Exit Sub
            End If

            ' The colours follow whatever column "1" holds at the moment of the call. While that
            ' cell is still in edit mode, Value holds the last committed value rather than the
            ' text in the editor, so the row is styled for the old type until the edit is
            ' committed.
            Dim iMachineType As Integer
            ' A missing or non-numeric machine type counts as 0 and falls to the outer Case Else,
            ' which greys the row out. Or does not short-circuit, so IsNumeric is still called
            ' when Value is Nothing. It returns False for Nothing, so no exception arises there.
            If dgv.Item("1", RowIndex).Value Is Nothing Or Not IsNumeric(dgv.Item("1", RowIndex).Value) Then
                ' Any number outside 1 to 6 takes the same outer Case Else as this 0. A typed -1
                ' or 9 therefore greys the row exactly as an empty cell does, and under PrefCode
                ' 29 it also empties the remark in column 21.
                iMachineType = 0
            Else
                ' The Object to Integer conversion rounds halves to the nearest even number, so
                ' 2.5 becomes 2 and 3.5 becomes 4. A numeric value beyond the Integer range throws
                ' OverflowException, which the Catch takes, leaving the row untouched.
                iMachineType = dgv.Item("1", RowIndex).Value
            End If

            ' The quoted numbers are column names looked up through Item(String, Integer), not
            ' positions. Renaming a grid column makes the lookup throw, and the rest of that
            ' branch is skipped. Each PrefCode touches its own set of columns, so a column outside
            ' that set keeps whatever colour it had before the type changed.
            Select Case iMachineType
                ' A cell holding the string "1" passes IsNumeric and converts to 1, and a cell
                ' holding 0.6 rounds up to 1, so both arrive here. Under PrefCode 28, type 1 is
                ' the only type that enables column 11. Columns 13 and 12 are greyed instead.
                Case 1 '機械の種類(群まとめ）
                    ' The inner Select picks the column set by PrefCode. Every branch writes only
                    ' cells of the single row RowIndex, so other rows keep their own colours and
                    ' locks even when they hold the same type.
                    Select Case PrefCode
                        ' PrefCode 29 only fills a fixed remark in column 21 for types 1 to 3 and
                        ' changes no colour.
                        Case 29
                            ' The fixed text replaces whatever column 21 held, including anything
                            ' typed by hand, on every call for a type 1 row under PrefCode 29.
                            ' Assigning Value through the cell may raise the grid's
                            ' CellValueChanged event, so a handler for that event can run before
                            ' this method continues.
                            dgv.Item("21", RowIndex).Value = "アタッチメント交換可"
                        ' For PrefCode 28, column 55 is greyed and locked under types 1 to 4 and
                        ' 6, and enabled and editable only under type 5. Of the other columns, 11
                        ' is enabled only under type 1, 12 under types 2 and 4, 13 under type 3,
                        ' 45 and 46 under type 5, and 47 under type 6.
                        Case 28
                            ' A colour set through the cell's own Style outranks the row, column
                            ' and grid default styles, so it stays until some code sets this
                            ' cell's BackColor again. Window and AppWorkspace follow the user's
                            ' Windows colour scheme, so the exact shades differ between machines.
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            ' In every PrefCode 28, 33, 35 and 5 block, columns 45 and 46 receive
                            ' the same colour, so they behave as a pair. The only blocks that
                            ' colour 45 without 46 are the Case Else blocks that PrefCode 29
                            ' reaches under types 4 to 6.
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            ' Both steps for column 55 come last in the block. A missing column
                            ' among 11 to 47 throws first, and then column 55 keeps its previous
                            ' colour and its previous lock. The same ordering holds in every
                            ' PrefCode 28 block.
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).ReadOnly = True
                        ' PrefCode 33 unlocks column 49 for types 1 to 4 and locks it for type 5,
                        ' type 6 and any other type. Column 16 is enabled only under type 1.
                        ' Columns 9 and 4 are enabled for types 1 to 4 and 6 and greyed for type
                        ' 5.
                        Case 33
                            ' Trace for type 1 under PrefCode 33: columns 49, 9, 4 and 16 end as
                            ' Window. Columns 13, 12, 45, 46, 47, 51 and 54 end as AppWorkspace.
                            ' None of the five columns 13, 12, 45, 46 and 47 is enabled, whereas
                            ' types 2 and 3 each enable one of them.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            ' Column 49 is coloured here, but its ReadOnly flag is set only at the
                            ' end of the block. An exception from any lookup in between, for
                            ' columns 9, 51, 4, 54 or 16, leaves 49 showing Window while it keeps
                            ' whatever lock it had before.
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("49", RowIndex).ReadOnly = False
                        ' PrefCode 15 enables column 9 and greys 50 and 51 for types 1 to 4 and 6.
                        ' Type 5 reverses that, and any other type greys all three.
                        Case 15
                            ' For PrefCode 15, column 9 is the enabled one and 50 and 51 are
                            ' greyed. These three assignments appear unchanged under types 2, 3, 4
                            ' and 6, so moving between those types changes nothing visible for
                            ' this PrefCode.
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        ' Under PrefCode 35, a type 1 row ends with 13, 12, 45, 46 and 47 all
                        ' greyed. These are the same five colours the outer Case Else gives an
                        ' unrecognised type. Each of types 2 to 6 leaves one or two of these
                        ' columns enabled.
                        Case 35
                            ' PrefCode 35 follows the PrefCode 33 pattern for columns 13, 12, 45,
                            ' 46 and 47 only, with no ReadOnly change.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        ' PrefCode 5 enables columns 20 and 49 and greys 45 and 46 for types 1 to
                        ' 4 and 6. Type 5 flips both pairs, and any other type greys all four.
                        Case 5
                            ' PrefCode 5 colours column 49 but never sets its ReadOnly flag.
                            ' Whether 49 looks enabled or greyed here therefore says nothing about
                            ' whether it can be edited, since its lock stays as some earlier code
                            ' left it.
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                        Case Else
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                    End Select
                ' Type 2 gives the same colours as type 4 for PrefCode 28, 33, 35, 15 and 5.
                Case 2
                    ' The type 2 and type 4 blocks differ only in PrefCode 29 handling. Type 2
                    ' writes a remark and changes no colour, while type 4 recolours five columns
                    ' and leaves the remark alone. Moving a PrefCode 29 row between these two
                    ' types therefore changes either the text or the colours, never both.
                    Select Case PrefCode
                        Case 29
                            ' Each of types 1 to 3 writes its own fixed text unconditionally.
                            ' Moving a row from type 1 to type 2 therefore replaces the type 1
                            ' remark with this one rather than adding to it.
                            dgv.Item("21", RowIndex).Value = "自重3トン以上"
                        Case 28
                            ' Under PrefCode 28, type 2 greys 11 and 13 and enables 12, while 55
                            ' stays greyed and locked. Among types 1, 2 and 3, only the enabled
                            ' column among 11, 13 and 12 moves. Columns 45, 46, 47 and 55 end the
                            ' same for all three.
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).ReadOnly = True
                        Case 33
                            ' Compared with type 1 under PrefCode 33, type 2 enables column 12 and
                            ' greys column 16. Columns 49, 9 and 4 stay enabled, and 49 stays
                            ' unlocked, so a row moving between types 1 and 2 changes only those
                            ' two colours.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).ReadOnly = False
                        Case 15
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 35
                            ' Type 2 under PrefCode 35 leaves only column 12 enabled among these
                            ' five columns, matching the column type 2 enables under PrefCode 28
                            ' and 33.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 5
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                        Case Else
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                    End Select
                ' Type 3 differs from type 2 only in swapping columns 13 and 12, which keeps
                ' exactly one of the two enabled, and in the PrefCode 29 remark text.
                Case 3
                    Select Case PrefCode
                        Case 29
                            ' The method never reads column 21 before writing it. It cannot tell
                            ' whether a user changed the previous remark, and any such change is
                            ' lost when the row is set to type 3.
                            dgv.Item("21", RowIndex).Value = "バケット容量が0.4立方メートル以上"
                        Case 28
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            ' Column 13 is the one enabled for type 3 under PrefCode 28. A row
                            ' switched from type 2 to type 3 sees 12 and 13 trade colours, while
                            ' 11, 45, 46, 47 and 55 keep the same greyed and locked state.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).ReadOnly = True
                        Case 33
                            ' Type 3 under PrefCode 33 matches type 2, except that 13 is enabled
                            ' and 12 is greyed. Column 49 stays Window and unlocked, and column 16
                            ' stays greyed.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).ReadOnly = False
                        Case 15
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 35
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 5
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                        Case Else
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                    End Select
                ' Types 4, 5 and 6 have no PrefCode 29 case, so 29 takes Case Else here. That
                ' enables columns 11, 13, 12, 45 and 47 and does not write column 21, so a remark
                ' set under types 1 to 3 stays in place.
                Case 4
                    Select Case PrefCode
                        Case 28
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).ReadOnly = True
                        Case 33
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).ReadOnly = False
                        Case 15
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 35
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 5
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                        ' This branch is reached only by PrefCode 29. Column 46 is not in the
                        ' list, so it keeps the colour it had while 11, 13, 12, 45 and 47 become
                        ' Window. The branches for types 1 to 3 under PrefCode 29 set no colours,
                        ' so these Window colours remain after the row is changed back to one of
                        ' those types.
                        Case Else
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.Window
                    End Select
                ' Type 5 reverses most columns relative to the other types. For PrefCode 28 it is
                ' the only type that unlocks column 55, and for PrefCode 33 it locks column 49 and
                ' enables 51 and 54 instead of 9 and 4.
                Case 5
                    Select Case PrefCode
                        ' Under PrefCode 28, type 5 enables 45 and 46 instead of one of 11, 13, 12
                        ' or 47. Column 55 turns Window in the same block.
                        Case 28
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.Window
                            ' Unlocking leaves the cell's Value as it was. The other types lock 55
                            ' again without clearing it, so a value entered while the row was type
                            ' 5 stays in column 55 after the type changes.
                            dgv.Item("55", RowIndex).ReadOnly = False
                        Case 33
                            ' Under PrefCode 33, type 5 enables exactly columns 45, 46, 51 and 54.
                            ' It greys the other seven columns it touches: 13, 12, 47, 49, 9, 4
                            ' and 16.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).ReadOnly = True
                        Case 15
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.Window
                        Case 35
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 5
                            ' Trace for PrefCode 5 when a row moves from type 4 to type 5: columns
                            ' 20 and 49 turn AppWorkspace and columns 45 and 46 turn Window. The
                            ' lock on 49 is not changed by either call.
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        ' These are the same five assignments as in type 4's Case Else, and they
                        ' are reached only by PrefCode 29. Column 46 again keeps its earlier
                        ' colour.
                        Case Else
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.Window
                    End Select
                ' Type 6 enables column 47 for PrefCode 28, 33 and 35. For PrefCode 33 it also
                ' greys and locks column 49 while keeping columns 9 and 4 enabled.
                Case 6
                    Select Case PrefCode
                        Case 28
                            ' Trace for PrefCode 28 at type 6: column 47 becomes Window and
                            ' columns 11, 13, 12, 45, 46 and 55 become AppWorkspace. Column 55 is
                            ' locked here, just as it is under types 1 to 4.
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).ReadOnly = True
                        Case 33
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).ReadOnly = True
                        Case 15
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 35
                            ' Type 6 under PrefCode 35 leaves only column 47 enabled among the
                            ' five columns, matching the column type 6 enables under PrefCode 28
                            ' and 33.
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.Window
                        Case 5
                            ' Under PrefCode 5, type 6 shows column 49 as Window, the opposite of
                            ' the greyed look type 6 gives 49 under PrefCode 33. The lock on 49 is
                            ' left as it is.
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.Window
                        Case Else
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.Window
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.Window
                    End Select
                ' Any other type, including the 0 used for an empty or non-numeric cell, greys
                ' every column the PrefCode handles. For PrefCode 29 it empties the remark
                ' instead.
                Case Else
                    ' A cell holding 0.4 rounds to 0 and lands here, as do 7 and -1. Only two
                    ' branches below change a lock: PrefCode 28 locks 55 and PrefCode 33 locks 49.
                    ' Under PrefCode 5, column 49 is greyed without being locked.
                    Select Case PrefCode
                        Case 29
                            ' This is the only branch that empties column 21.
                            dgv.Item("21", RowIndex).Value = ""
                        Case 28
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("55", RowIndex).ReadOnly = True
                        Case 33
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("4", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("54", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("16", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            ' Column 49 ends greyed and locked here, the same end state that types
                            ' 5 and 6 give it under PrefCode 33. Only types 1 to 4 leave it
                            ' editable.
                            dgv.Item("49", RowIndex).ReadOnly = True
                        Case 15
                            dgv.Item("9", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("50", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("51", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 35
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case 5
                            ' Under PrefCode 5, all four columns 20, 45, 46 and 49 end greyed.
                            ' Whatever lock 49 had from earlier code stays in place.
                            dgv.Item("20", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("46", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("49", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                        Case Else
                            dgv.Item("11", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("13", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("12", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("45", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                            dgv.Item("47", RowIndex).Style.BackColor = SystemColors.AppWorkspace
                    End Select
            End Select

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class

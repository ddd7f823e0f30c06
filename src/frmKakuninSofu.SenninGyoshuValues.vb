Partial Public Class frmKakuninSofu
    Inherits System.Windows.Forms.Form

#Region "選任時届出設定"

    ''' <summary>
    ''' Ticks the 28 trade boxes of engineer slot SenninNum (0, 1 or 2) from a "#"-separated list of
    ''' codes. Codes 1 to 28 map one-to-one onto the boxes in the same order that GetSenninGyoshu
    ''' writes them, so both methods must be changed together. For example, "1#8#10" ticks
    ''' chkDoboku, chkDenki and chkTile of the chosen slot and clears the other 25.
    ''' </summary>
    Private Sub SetSenninGyoshu(ByVal Gyoshu As String, ByVal SenninNum As Integer)
        ' Every step, from the Split to the last tick, runs inside this Try. Its Catch is empty,
        ' so any exception ends the call quietly and hands the caller no value or flag. The boxes
        ' of the slot stay exactly as far as the method got, and nothing is rolled back. A caller
        ' cannot learn from this method whether the whole list was applied.
        Try
            ' Split keeps empty pieces, so "1##3" or a trailing "#" gives empty entries. These
            ' fail IsNumeric below and are skipped. An empty Gyoshu gives a single empty piece, so
            ' every box of the slot ends up unchecked.
            Dim parts() As String = Split(Gyoshu, "#")

            ' One counter serves all three loops. Only one Case of the outer Select runs per call,
            ' so the loops never disturb each other's value of i and it needs no reset between
            ' them.
            Dim i As Integer
            ' A SenninNum other than 0, 1 or 2 matches no case and leaves every box as it was.
            Select Case SenninNum
                ' Setting Checked on a Windows Forms CheckBox raises its CheckedChanged event
                ' whenever the value actually changes, so any handler attached to these boxes runs
                ' during this method. A box that was ticked and whose code is in the list goes off
                ' in the clears and on again in the loop, firing twice. A box that stays unticked
                ' fires nothing.
                Case 0
                    ' Every box of this slot is cleared before the loop so that a code missing
                    ' from the list leaves its box unchecked. Clearing after the loop would wipe
                    ' the ticks just made.
                    chkDoboku0.Checked = False
                    ' The clears run in the same order as the codes 1 to 28, which makes them easy
                    ' to check against the cases below. Their order among themselves does not
                    ' change which boxes end up ticked.
                    chkKenchiku0.Checked = False
                    chkDaiku0.Checked = False
                    chkSakan0.Checked = False
                    chkTobiDoko0.Checked = False
                    chkIshi0.Checked = False
                    chkYane0.Checked = False
                    chkDenki0.Checked = False
                    chkKan0.Checked = False
                    chkTile0.Checked = False
                    chkKoKozobutsu0.Checked = False
                    chkTekkin0.Checked = False
                    chkHoso0.Checked = False
                    chkShunsetsu0.Checked = False
                    chkBankin0.Checked = False
                    chkGlass0.Checked = False
                    chkToso0.Checked = False
                    chkBosui0.Checked = False
                    chkNaiso0.Checked = False
                    chkKikaiKigu0.Checked = False
                    chkNetsuZetsuen0.Checked = False
                    chkDenkiTsushin0.Checked = False
                    chkZoen0.Checked = False
                    chkSakusei0.Checked = False
                    chkTategu0.Checked = False
                    chkSuido0.Checked = False
                    chkShobo0.Checked = False
                    ' This is the 28th clear. The clears and the 28 cases below must cover the
                    ' same boxes. A box with a case but no clear would keep a tick from an earlier
                    ' call even when its code is absent from the new list.
                    chkSeiso0.Checked = False
                    ' The order of codes in the list does not matter, and a repeated code just
                    ' ticks the same box again.
                    For i = 0 To parts.Length - 1
                        ' Only pieces that pass IsNumeric reach CType, so a text piece such as
                        ' "abc" is skipped rather than thrown on.
                        If IsNumeric(parts(i)) Then
                            ' Numbers outside 1 to 28 fall through every case and tick nothing. A
                            ' piece too large for Integer throws OverflowException here. The empty
                            ' Catch then ends the method: the clears and any ticks from earlier
                            ' pieces stay, and later pieces are not applied.
                            Select Case CType(parts(i), Integer)
                                ' Code 1 is chkDoboku, and the numbering runs down the cases to
                                ' 28, chkSeiso. These numbers are what gets stored, so renumbering
                                ' a box changes the meaning of saved lists.
                                Case 1
                                    ' Traced with "1#8#10": parts is {"1", "8", "10"}, and the
                                    ' first pass reaches this case and ticks chkDoboku0. The
                                    ' second pass lands on Case 8 and the third on Case 10, so
                                    ' three boxes end ticked and the other 25 stay cleared.
                                    chkDoboku0.Checked = True
                                Case 2
                                    chkKenchiku0.Checked = True
                                Case 3
                                    chkDaiku0.Checked = True
                                Case 4
                                    chkSakan0.Checked = True
                                Case 5
                                    chkTobiDoko0.Checked = True
                                Case 6
                                    chkIshi0.Checked = True
                                Case 7
                                    chkYane0.Checked = True
                                Case 8
                                    ' For the "1#8#10" list this is the second hit. With "8#1#10"
                                    ' this case would be reached first instead, and the same three
                                    ' boxes end up ticked.
                                    chkDenki0.Checked = True
                                Case 9
                                    chkKan0.Checked = True
                                Case 10
                                    ' A piece of "10" reaches here as one whole number because the
                                    ' text was already cut at each "#". A list written without
                                    ' separators, such as "110", is one piece worth 110, which no
                                    ' case matches, so nothing is ticked for it.
                                    chkTile0.Checked = True
                                Case 11
                                    chkKoKozobutsu0.Checked = True
                                Case 12
                                    chkTekkin0.Checked = True
                                Case 13
                                    chkHoso0.Checked = True
                                Case 14
                                    chkShunsetsu0.Checked = True
                                Case 15
                                    chkBankin0.Checked = True
                                Case 16
                                    chkGlass0.Checked = True
                                Case 17
                                    chkToso0.Checked = True
                                Case 18
                                    chkBosui0.Checked = True
                                Case 19
                                    chkNaiso0.Checked = True
                                Case 20
                                    chkKikaiKigu0.Checked = True
                                Case 21
                                    chkNetsuZetsuen0.Checked = True
                                Case 22
                                    chkDenkiTsushin0.Checked = True
                                Case 23
                                    chkZoen0.Checked = True
                                Case 24
                                    chkSakusei0.Checked = True
                                Case 25
                                    chkTategu0.Checked = True
                                Case 26
                                    chkSuido0.Checked = True
                                Case 27
                                    chkShobo0.Checked = True
                                Case 28
                                    chkSeiso0.Checked = True
                            End Select
                        End If
                    Next
                ' Slot 1 repeats the slot 0 logic on the controls ending in 1. A box added to one
                ' slot needs the same clear and case in all three slots and in GetSenninGyoshu.
                Case 1
                    ' Only the slot 1 boxes are cleared and set here, and slots 0 and 2 keep their
                    ' ticks. Loading all three engineers therefore takes three calls, one per
                    ' SenninNum, each with that engineer's own list.
                    chkDoboku1.Checked = False
                    chkKenchiku1.Checked = False
                    chkDaiku1.Checked = False
                    chkSakan1.Checked = False
                    chkTobiDoko1.Checked = False
                    chkIshi1.Checked = False
                    chkYane1.Checked = False
                    chkDenki1.Checked = False
                    chkKan1.Checked = False
                    chkTile1.Checked = False
                    chkKoKozobutsu1.Checked = False
                    chkTekkin1.Checked = False
                    chkHoso1.Checked = False
                    chkShunsetsu1.Checked = False
                    chkBankin1.Checked = False
                    chkGlass1.Checked = False
                    chkToso1.Checked = False
                    chkBosui1.Checked = False
                    chkNaiso1.Checked = False
                    chkKikaiKigu1.Checked = False
                    chkNetsuZetsuen1.Checked = False
                    chkDenkiTsushin1.Checked = False
                    chkZoen1.Checked = False
                    chkSakusei1.Checked = False
                    chkTategu1.Checked = False
                    chkSuido1.Checked = False
                    chkShobo1.Checked = False
                    ' After this line all 28 slot 1 boxes are off. If the list below holds no
                    ' usable code, for example "" or "x#y", the slot stays fully cleared and the
                    ' method still returns normally.
                    chkSeiso1.Checked = False
                    ' As in slot 0, this loop must come after the clears above.
                    For i = 0 To parts.Length - 1
                        ' IsNumeric also accepts forms other than plain digits, such as a piece
                        ' with surrounding spaces or a decimal point. So " 8" and "8.0" both pass
                        ' here and go on to the conversion.
                        If IsNumeric(parts(i)) Then
                            ' CType from String to Integer converts through a floating-point value
                            ' and rounds to the nearest whole number, with halves going to the
                            ' even one. So "8.0" becomes 8 and ticks chkDenki1, "7.6" also becomes
                            ' 8, and "2.5" becomes 2, ticking chkKenchiku1.
                            Select Case CType(parts(i), Integer)
                                Case 1
                                    chkDoboku1.Checked = True
                                Case 2
                                    chkKenchiku1.Checked = True
                                Case 3
                                    chkDaiku1.Checked = True
                                Case 4
                                    chkSakan1.Checked = True
                                Case 5
                                    chkTobiDoko1.Checked = True
                                Case 6
                                    chkIshi1.Checked = True
                                Case 7
                                    chkYane1.Checked = True
                                Case 8
                                    chkDenki1.Checked = True
                                Case 9
                                    chkKan1.Checked = True
                                Case 10
                                    chkTile1.Checked = True
                                Case 11
                                    chkKoKozobutsu1.Checked = True
                                Case 12
                                    chkTekkin1.Checked = True
                                Case 13
                                    chkHoso1.Checked = True
                                Case 14
                                    chkShunsetsu1.Checked = True
                                Case 15
                                    chkBankin1.Checked = True
                                Case 16
                                    chkGlass1.Checked = True
                                Case 17
                                    chkToso1.Checked = True
                                Case 18
                                    chkBosui1.Checked = True
                                Case 19
                                    chkNaiso1.Checked = True
                                Case 20
                                    chkKikaiKigu1.Checked = True
                                Case 21
                                    chkNetsuZetsuen1.Checked = True
                                Case 22
                                    chkDenkiTsushin1.Checked = True
                                Case 23
                                    chkZoen1.Checked = True
                                Case 24
                                    chkSakusei1.Checked = True
                                Case 25
                                    chkTategu1.Checked = True
                                Case 26
                                    chkSuido1.Checked = True
                                Case 27
                                    chkShobo1.Checked = True
                                Case 28
                                    ' Case 28 ends the slot 1 mapping. A piece that reaches no
                                    ' case, like each non-numeric piece skipped above, leaves the
                                    ' box states from the clears and from earlier pieces
                                    ' untouched.
                                    chkSeiso1.Checked = True
                            End Select
                        End If
                    Next
                ' Slot 2 uses the same mapping on the controls ending in 2.
                Case 2
                    ' Clearing slot 2 does not depend on what slots 0 and 1 hold. The Split above
                    ' ran once for the call, so the same list text gives the same set of ticks in
                    ' whichever slot it is loaded.
                    chkDoboku2.Checked = False
                    chkKenchiku2.Checked = False
                    chkDaiku2.Checked = False
                    chkSakan2.Checked = False
                    chkTobiDoko2.Checked = False
                    chkIshi2.Checked = False
                    chkYane2.Checked = False
                    chkDenki2.Checked = False
                    chkKan2.Checked = False
                    chkTile2.Checked = False
                    chkKoKozobutsu2.Checked = False
                    chkTekkin2.Checked = False
                    chkHoso2.Checked = False
                    chkShunsetsu2.Checked = False
                    chkBankin2.Checked = False
                    chkGlass2.Checked = False
                    chkToso2.Checked = False
                    chkBosui2.Checked = False
                    chkNaiso2.Checked = False
                    chkKikaiKigu2.Checked = False
                    chkNetsuZetsuen2.Checked = False
                    chkDenkiTsushin2.Checked = False
                    chkZoen2.Checked = False
                    chkSakusei2.Checked = False
                    chkTategu2.Checked = False
                    chkSuido2.Checked = False
                    chkShobo2.Checked = False
                    ' With the last slot 2 clear done, an OverflowException in the loop below
                    ' leaves this slot cleared apart from ticks from pieces before the failing
                    ' one. For example, "3#99999999999#5" ticks only chkDaiku2, because the second
                    ' piece is beyond the Integer range and the third is never reached.
                    chkSeiso2.Checked = False
                    ' As in slot 0, this loop must come after the clears above.
                    For i = 0 To parts.Length - 1
                        If IsNumeric(parts(i)) Then
                            Select Case CType(parts(i), Integer)
                                Case 1
                                    ' With "1#8#10" and SenninNum 2, this tick together with those
                                    ' at Case 8 and Case 10 gives the same pattern of boxes that
                                    ' slot 0 would show for that list.
                                    chkDoboku2.Checked = True
                                Case 2
                                    chkKenchiku2.Checked = True
                                Case 3
                                    chkDaiku2.Checked = True
                                Case 4
                                    chkSakan2.Checked = True
                                Case 5
                                    chkTobiDoko2.Checked = True
                                Case 6
                                    chkIshi2.Checked = True
                                Case 7
                                    chkYane2.Checked = True
                                Case 8
                                    chkDenki2.Checked = True
                                Case 9
                                    chkKan2.Checked = True
                                Case 10
                                    chkTile2.Checked = True
                                Case 11
                                    chkKoKozobutsu2.Checked = True
                                Case 12
                                    chkTekkin2.Checked = True
                                Case 13
                                    chkHoso2.Checked = True
                                Case 14
                                    chkShunsetsu2.Checked = True
                                Case 15
                                    chkBankin2.Checked = True
                                Case 16
                                    chkGlass2.Checked = True
                                Case 17
                                    chkToso2.Checked = True
                                Case 18
                                    chkBosui2.Checked = True
                                Case 19
                                    chkNaiso2.Checked = True
                                Case 20
                                    chkKikaiKigu2.Checked = True
                                Case 21
                                    chkNetsuZetsuen2.Checked = True
                                Case 22
                                    chkDenkiTsushin2.Checked = True
                                Case 23
                                    chkZoen2.Checked = True
                                Case 24
                                    chkSakusei2.Checked = True
                                Case 25
                                    chkTategu2.Checked = True
                                Case 26
                                    chkSuido2.Checked = True
                                Case 27
                                    chkShobo2.Checked = True
                                Case 28
                                    chkSeiso2.Checked = True
                            End Select
                        End If
                    Next
            End Select

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the "#"-separated code list for slot SenninNum from its ticked boxes; this is the
    ''' reverse of SetSenninGyoshu. Codes always come out in ascending order, whatever order they
    ''' were read in. For example, ticks on chkTile, chkDoboku and chkDenki give "1#8#10". No ticks,
    ''' or a SenninNum other than 0, 1 or 2, returns "".
    ''' </summary>
    Private Function GetSenninGyoshu(ByVal SenninNum As Integer) As String
        ' Unlike SetSenninGyoshu, nothing here parses text. The body only reads Checked values and
        ' appends fixed strings, and the Catch below turns any failure into the empty result.
        Try
            ' st is the only state. It grows left to right as boxes are read and is what the
            ' caller receives, so its final text depends only on which of the 28 boxes of the slot
            ' read as Checked.
            Dim st As String
            ' Starting empty means the first ticked box adds no separator, and a slot with no
            ' ticks returns "" rather than Nothing.
            st = ""
            ' SenninNum picks which set of 28 controls is read. The suffixes 0, 1 and 2 match the
            ' slots SetSenninGyoshu fills.
            Select Case SenninNum
                ' The If blocks run in code order 1 to 28, and that order is what makes the output
                ' ascending. A new box should go in its numeric place.
                Case 0
                    ' Checked on a CheckBox is True for the indeterminate state as well as for a
                    ' plain tick. So a box showing indeterminate is written out as a code here and
                    ' in every If below.
                    If chkDoboku0.Checked Then
                        ' A "#" goes in only before the second and later codes, so the result
                        ' never starts or ends with a separator. For example, the result is "1#8",
                        ' not "#1#8#".
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "1"
                    End If
                    ' The separator test looks at st, not at the box before, because any earlier
                    ' box may be off. With chkDoboku0 unticked and chkKenchiku0 ticked, st is
                    ' still "" here, so no "#" is added and the result starts with "2".
                    If chkKenchiku0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "2"
                    End If
                    ' The If blocks are independent: each reads one box and appends at most one
                    ' code, so no code can appear twice in the result. A slot loaded through
                    ' SetSenninGyoshu with "8#1#8" comes back from here as "1#8".
                    If chkDaiku0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "3"
                    End If
                    If chkSakan0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "4"
                    End If
                    If chkTobiDoko0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "5"
                    End If
                    If chkIshi0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "6"
                    End If
                    If chkYane0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "7"
                    End If
                    ' Traced with chkDoboku0 and chkDenki0 ticked and nothing between them: st is
                    ' "1" on arrival and Len gives 1, so this block appends "#" and then "8",
                    ' leaving "1#8".
                    If chkDenki0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "8"
                    End If
                    If chkKan0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "9"
                    End If
                    If chkTile0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        ' From here on codes have two digits, so only the separator keeps "1#10"
                        ' apart from "110". A reader of this list must split on "#", not by
                        ' character.
                        st &= "10"
                    End If
                    ' Continuing that trace with chkKoKozobutsu0 ticked as well: st is "1#8" here,
                    ' so the block adds "#11" and st becomes "1#8#11", 6 characters long.
                    If chkKoKozobutsu0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "11"
                    End If
                    If chkTekkin0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "12"
                    End If
                    If chkHoso0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "13"
                    End If
                    If chkShunsetsu0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "14"
                    End If
                    ' Each two-digit code adds three characters when it follows another code: one
                    ' for the separator and two for the digits. A one-digit code in the same
                    ' position adds two.
                    If chkBankin0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "15"
                    End If
                    If chkGlass0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "16"
                    End If
                    If chkToso0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "17"
                    End If
                    If chkBosui0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "18"
                    End If
                    If chkNaiso0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "19"
                    End If
                    If chkKikaiKigu0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "20"
                    End If
                    ' Every block from code 10 onward follows the same two steps as code 1: an
                    ' optional "#" decided by the length of st, then the fixed text of the code.
                    ' Only the control name and the appended digits differ.
                    If chkNetsuZetsuen0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "21"
                    End If
                    If chkDenkiTsushin0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "22"
                    End If
                    If chkZoen0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "23"
                    End If
                    If chkSakusei0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "24"
                    End If
                    If chkTategu0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "25"
                    End If
                    If chkSuido0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "26"
                    End If
                    If chkShobo0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "27"
                    End If
                    ' With all 28 boxes ticked, the result holds nine one-digit codes and nineteen
                    ' two-digit codes, 9 + 38 = 47 digits, plus 27 separators, 74 characters in
                    ' all. No other tick pattern gives a longer string, so 74 is the most any slot
                    ' returns.
                    If chkSeiso0.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        ' 28 is the highest code, and SetSenninGyoshu ignores anything above it.
                        st &= "28"
                    End If
                ' Slot 1 uses the same codes and the same order as slot 0, on the controls ending
                ' in 1.
                Case 1
                    ' Only one Case of this Select runs per call, so st is still "" when slot 1
                    ' starts. The first ticked slot 1 box therefore gets no separator, just as in
                    ' slot 0.
                    If chkDoboku1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "1"
                    End If
                    If chkKenchiku1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "2"
                    End If
                    If chkDaiku1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "3"
                    End If
                    If chkSakan1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "4"
                    End If
                    If chkTobiDoko1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "5"
                    End If
                    If chkIshi1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "6"
                    End If
                    If chkYane1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "7"
                    End If
                    If chkDenki1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "8"
                    End If
                    If chkKan1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "9"
                    End If
                    ' Slot 1 writes "10" at the same place as slot 0. Because both methods use one
                    ' numbering for all three slots, a list read from one slot and loaded into
                    ' another through SetSenninGyoshu ticks the same trades there.
                    If chkTile1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "10"
                    End If
                    If chkKoKozobutsu1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "11"
                    End If
                    If chkTekkin1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "12"
                    End If
                    If chkHoso1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "13"
                    End If
                    If chkShunsetsu1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "14"
                    End If
                    If chkBankin1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "15"
                    End If
                    If chkGlass1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "16"
                    End If
                    If chkToso1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "17"
                    End If
                    If chkBosui1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "18"
                    End If
                    If chkNaiso1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "19"
                    End If
                    If chkKikaiKigu1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "20"
                    End If
                    If chkNetsuZetsuen1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "21"
                    End If
                    If chkDenkiTsushin1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "22"
                    End If
                    If chkZoen1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "23"
                    End If
                    If chkSakusei1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "24"
                    End If
                    If chkTategu1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "25"
                    End If
                    If chkSuido1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "26"
                    End If
                    If chkShobo1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "27"
                    End If
                    ' After this last slot 1 block, control leaves the Select and st is returned.
                    ' Slot 0 and slot 2 boxes are never read during a call for slot 1, so their
                    ' ticks cannot leak into this result.
                    If chkSeiso1.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "28"
                    End If
                ' Slot 2 uses the same codes and the same order as slot 0, on the controls ending
                ' in 2.
                Case 2
                    ' Slot 2 starts from the same empty st, and its result has the same form as
                    ' the other slots: "", a single code such as "5", or codes joined by "#" in
                    ' ascending order.
                    If chkDoboku2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "1"
                    End If
                    If chkKenchiku2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "2"
                    End If
                    If chkDaiku2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "3"
                    End If
                    If chkSakan2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "4"
                    End If
                    If chkTobiDoko2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "5"
                    End If
                    If chkIshi2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "6"
                    End If
                    If chkYane2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "7"
                    End If
                    If chkDenki2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "8"
                    End If
                    If chkKan2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "9"
                    End If
                    If chkTile2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "10"
                    End If
                    If chkKoKozobutsu2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "11"
                    End If
                    If chkTekkin2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "12"
                    End If
                    If chkHoso2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "13"
                    End If
                    If chkShunsetsu2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "14"
                    End If
                    If chkBankin2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "15"
                    End If
                    If chkGlass2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "16"
                    End If
                    If chkToso2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "17"
                    End If
                    If chkBosui2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "18"
                    End If
                    If chkNaiso2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "19"
                    End If
                    If chkKikaiKigu2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "20"
                    End If
                    If chkNetsuZetsuen2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "21"
                    End If
                    If chkDenkiTsushin2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "22"
                    End If
                    If chkZoen2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "23"
                    End If
                    If chkSakusei2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "24"
                    End If
                    If chkTategu2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "25"
                    End If
                    If chkSuido2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "26"
                    End If
                    If chkShobo2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "27"
                    End If
                    ' Reaching this block with only chkSeiso2 ticked, st is "" and the result is
                    ' just "28". With chkShobo2 ticked too, it is "27#28".
                    If chkSeiso2.Checked Then
                        If Len(st) > 0 Then
                            st &= "#"
                        End If
                        st &= "28"
                    End If
            End Select
            ' Passing this value back to SetSenninGyoshu restores the same ticks. Non-numeric
            ' pieces and codes outside 1 to 28 in a list once loaded are not carried over, since
            ' they never set a box.
            Return st
        Catch ex As Exception
            ' On any exception the caller receives "", the same value as a slot with no ticks, so
            ' the two cases cannot be told apart from the result.
            Return ""
        End Try
    End Function
#End Region


End Class

' Fills the form's 29 trade check boxes from the St flags of ss(0).Sin, fills a combo box with job
' titles from SyokuNameMstRec, and saves the form's data. Loading the check boxes sets bEdit to
' True, and a successful save sets it back to False and then calls SaveRegFlag. A failed save
' shows a warning and makes SaveData return False, leaving bEdit unchanged.
Option Strict Off
Option Explicit On

Partial Public Class frmKeishinTeishutsuhyo
    Inherits System.Windows.Forms.Form

#Region "申請対象職種取得"

	''' <summary>
	''' Copies St(0) through St(28) into the check boxes in a fixed index order, so each box depends
	''' on its index in St. If an exception is raised, only the cursor is restored: boxes set before
	''' the error keep their values and bEdit is not set.
	''' </summary>
	Private Sub LoadKeishinShinseiTaishoGyoshu()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            With ss(0)
                chkDoboku.Checked = .Sin.St(0)
                chkKenchiku.Checked = .Sin.St(1)
                chkDaiku.Checked = .Sin.St(2)
                chkSakan.Checked = .Sin.St(3)
                chkTobiDoko.Checked = .Sin.St(4)
                chkIshi.Checked = .Sin.St(5)
                chkYane.Checked = .Sin.St(6)
                chkDenki.Checked = .Sin.St(7)
                chkKan.Checked = .Sin.St(8)
                chkTile.Checked = .Sin.St(9)
                chkKoKozobutsu.Checked = .Sin.St(10)
                chkTekkin.Checked = .Sin.St(11)
                chkHoso.Checked = .Sin.St(12)
                chkShunsetsu.Checked = .Sin.St(13)
                chkBankin.Checked = .Sin.St(14)
                chkGlass.Checked = .Sin.St(15)
                chkToso.Checked = .Sin.St(16)
                chkBosui.Checked = .Sin.St(17)
                chkNaiso.Checked = .Sin.St(18)
                chkKikaiKigu.Checked = .Sin.St(19)
                chkNetsuZetsuen.Checked = .Sin.St(20)
                chkDenkiTsushin.Checked = .Sin.St(21)
                chkZoen.Checked = .Sin.St(22)
                chkSakui.Checked = .Sin.St(23)
                chkKengu.Checked = .Sin.St(24)
                chkSuido.Checked = .Sin.St(25)
                chkShobo.Checked = .Sin.St(26)
                chkSeiso.Checked = .Sin.St(27)
                chkKaitai.Checked = .Sin.St(28)
            End With

            ' Marks the form as edited once the boxes are filled; only a successful SaveData
            ' clears it.
            bEdit = True

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub
#End Region

#Region "職名マスターデータ読込み"

    ''' <summary>
    ''' Reads indexes 0 to SyokuNameDataNum - 1 and skips empty entries, so with a count of 0 the
    ''' combo is left empty. Any exception is swallowed, leaving only the items added before it.
    ''' </summary>
    Private Sub LoadShokumeiMasterData(ByRef cbo As ComboBox)
        Try
            cbo.Items.Clear()

            Dim i As Integer
            For i = 0 To SyokuNameDataNum - 1
                If Len(SyokuNameMstRec(i)) > 0 Then
                    cbo.Items.Add(SyokuNameMstRec(i))
                End If
            Next i

        Catch ex As Exception
            '処理なし
        End Try
    End Sub
#End Region

#Region "データ保存"

    ''' <summary>
    ''' SaveData stays True unless SaveKeishinTeishutsuhyoData returns False, and only the True path
    ''' resets bEdit and calls SaveRegFlag.
    ''' </summary>
    Private Function SaveData() As Boolean
        ' 戻り値 Trueのとき保存成功
        SaveData = True

        If SaveKeishinTeishutsuhyoData() = False Then
            System.Windows.Forms.MessageBox.Show("データを保存できませんでした。　", "データ保存", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            SaveData = False
        End If

        If SaveData = True Then
            bEdit = False
            SaveRegFlag()
        End If
    End Function
#End Region

End Class

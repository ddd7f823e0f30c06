' Offers four choices for how much of the submission date to print, shows a sample of the chosen
' one on a label, and stores the choice in the per-user registry. The combo box's list index is
' the shared value: InitCboPrtSubmitDate fills indices 0 to 3, SetInputSubmitExample reads one,
' and the load and save routines move it between the box and the registry. So InitCboPrtSubmitDate
' must run before LoadPrtSubmitDate.
Imports Microsoft.Win32
Imports System
Imports System.Windows.Forms

Module mdlPrtSubmitDate
    Public Sub InitCboPrtSubmitDate(ByRef cboBox As ComboBox)
        Try
            With cboBox
                ' Item order fixes the index: 0 is the full date, 1 is year and month, 2 is year
                ' only and 3 is none.
                .Items.Clear()
                .Items.Add("年・月・日を印刷")
                .Items.Add("年・月を印刷")
                .Items.Add("年のみ印刷")
                .Items.Add("印刷しない")
            End With

        Catch ex As Exception
        End Try
    End Sub

    Public Sub SetInputSubmitExample(ByRef lbl As Label, sDate As String, cboBoxListIndex As Integer)
        Try
            Dim dDate As Date
            Dim sNengo, sY, sM, sD As String
            sNengo = ""
            sY = ""
            sM = ""
            sD = ""

            ' An empty or invalid entry falls back to today, so a sample is still shown.
            If Not mdlInputDate.IsDate2(sDate) Then
                dDate = Date.Now
            Else
                dDate = mdlInputDate.CDate2(sDate)
            End If

            dDate = mdlInputDate.CDate2(mdlInputDate.ConvertToDateFromNum(CStr(dDate), False, False, False))
            sNengo = mdlInputDate.GetNengo(dDate, False)
            ' Omitted parts are two spaces so the sample keeps its width. An index outside 0 to 3
            ' leaves all three parts empty.
            Select Case cboBoxListIndex
                Case 0
                    sY = CStr(mdlInputDate.GetJpYear(dDate)).PadLeft(2)
                    sM = mdlInputDate.Format(dDate, "MM")
                    sD = mdlInputDate.Format(dDate, "dd")
                Case 1
                    sY = CStr(mdlInputDate.GetJpYear(dDate)).PadLeft(2)
                    sM = mdlInputDate.Format(dDate, "MM")
                    sD = "  "
                Case 2
                    sY = CStr(mdlInputDate.GetJpYear(dDate)).PadLeft(2)
                    sM = "  "
                    sD = "  "
                Case 3
                    sY = "  "
                    sM = "  "
                    sD = "  "
            End Select

            ' A leading zero becomes a space, so month 03 shows as  3 and stays two characters
            ' wide.
            If Left(sM, 1) = "0" Then
                sM = Mid(sM, 2).PadLeft(2)
            End If

            If Left(sD, 1) = "0" Then
                sD = Mid(sD, 2).PadLeft(2)
            End If

            lbl.Text = "(出力例)：" & sNengo & sY & "年" & sM & "月" & sD & "日"
        Catch ex As Exception
            lbl.Text = "(出力例)：令和  年  月  日"
        End Try
    End Sub

    Public Function LoadPrtSubmitDate(ByRef cboBox As ComboBox, CustID As Long) As Boolean
        Try
            ' A stored index above 3 makes the assignment throw, and the function then returns
            ' False.
            cboBox.SelectedIndex = GetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER,
                                               DEFAULT_REG_KEYNAME & REGCATEGORY_DESIGN & "\" & REGSECTION_OPTIONS,
                                               REGKEY_PRTSHINSEIDATE)
            LoadPrtSubmitDate = True
        Catch ex As Exception
            LoadPrtSubmitDate = False
        End Try
    End Function

    Public Function SavePrtSubmitDate(cboBox As ComboBox) As Boolean
        Try
            ' The index is saved as text, so no selection is stored as -1.
            SetKeyValue(EnumRegKeyHandle.HKEY_CURRENT_USER,
                        DEFAULT_REG_KEYNAME & REGCATEGORY_DESIGN & "\" & REGSECTION_OPTIONS, REGKEY_PRTSHINSEIDATE,
                        CStr(cboBox.SelectedIndex), RegistryValueKind.String)
            SavePrtSubmitDate = True
        Catch ex As Exception
            SavePrtSubmitDate = False
        End Try
    End Function
End Module

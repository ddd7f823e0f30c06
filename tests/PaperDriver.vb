Imports System.IO
Imports System.Reflection
Imports System.Linq

''' <summary>
''' Drives a paper that opens modally (ShowDialog): each step runs when its form shows, in order, from a
''' timer on the UI thread, so dialogs the paper opens (message boxes, the sort and mode dialogs) are
''' answered inside their own loops (each step gets a new timer: Mono fires no timer again while its Tick runs). A message box no step expects is answered with its default button
''' and recorded; after the time limit every open form is closed so a test never hangs.
''' </summary>
Friend Class PaperDriver
    Private ReadOnly mSteps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private mTimer As Timer
    Private mDeadline As Date
    Public ReadOnly Unexpected As New List(Of String)
    Public ReadOnly Errors As New List(Of Exception)

    Public Function [On](Of T As Form)(ByVal act As Action(Of T)) As PaperDriver
        mSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T))))
        Return Me
    End Function

    'The next message box is answered with this result
    Public Function Answer(ByVal result As DialogResult) As PaperDriver
        mSteps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(AddressOf IsMessageBox, Sub(f) f.DialogResult = result))
        Return Me
    End Function

    Private Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType().Name = "MessageBoxForm"
    End Function

    'Runs open (OpenPaper ...) with the steps, then fails on any step error or unexpected message box
    Public Sub Run(ByVal open As Action, Optional ByVal seconds As Integer = 20)
        mDeadline = Now.AddSeconds(seconds)
        StartTimer()
        open()
        mTimer.Stop()
        If Errors.Count > 0 Then Throw New Exception("step failed", Errors(0))
        Assert.Empty(Unexpected)
        Assert.Empty(mSteps)
    End Sub

    Private Sub StartTimer()
        mTimer = New Timer With {.Interval = 50}
        AddHandler mTimer.Tick, AddressOf Tick
        mTimer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        If sender IsNot mTimer Then Exit Sub
        Dim shown As New List(Of Form)
        For Each f As Form In Application.OpenForms
            If f.Visible Then shown.Add(f)
        Next
        If Now > mDeadline Then
            '時間切れ（またはステップの失敗）：一番上から閉じていく（保存の確認には「いいえ」）
            If Errors.Count = 0 AndAlso Not Unexpected.Contains("timed out") Then Unexpected.Add("timed out")
            If shown.Count > 0 Then
                Dim top As Form = shown(shown.Count - 1)
                mTimer.Stop()
                StartTimer()
                If IsMessageBox(top) Then top.DialogResult = DialogResult.No Else top.Close()
            End If
            Exit Sub
        End If
        If mSteps.Count > 0 Then
            Dim target As Form = shown.LastOrDefault(Function(f) mSteps.Peek().Key(f))
            If target IsNot Nothing Then
                Dim stp = mSteps.Dequeue()
                mTimer.Stop()
                StartTimer()
                Try
                    stp.Value.Invoke(target)
                Catch ex As Exception
                    Errors.Add(ex)
                    mDeadline = Now
                End Try
                Exit Sub
            End If
        End If
        'どのステップも待っていないメッセージボックス
        For Each f As Form In shown
            If IsMessageBox(f) AndAlso (mSteps.Count = 0 OrElse Not mSteps.Peek().Key(f)) Then
                Unexpected.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                f.DialogResult = DialogResult.OK
                Exit For
            End If
        Next
    End Sub

    'Waits (the form's messages still run) until the print program has logged a line and ended (the form is enabled again)
    Public Shared Function WaitPrintLog(ByVal env As TestEnv, ByVal f As Form) As String
        Dim sLog As String = Path.Combine(env.DataFolder, "print.log")
        Dim limit As Date = Now.AddSeconds(15)
        Do While (Not File.Exists(sLog) OrElse Not f.Enabled) AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return If(File.Exists(sLog), File.ReadAllText(sLog).Trim(), "")
    End Function

    'Calls a member the form keeps to itself (the period filter, the export)
    Public Shared Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    'Types text into a grid cell as the user does (begin edit, type, end edit)
    Public Shared Sub TypeInto(ByVal dgv As DataGridView, ByVal col As String, ByVal row As Integer, ByVal text As String)
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = text
        dgv.EndEdit()
    End Sub

    'Clicks a check-box cell as Mono's grid does (begin edit, toggle, CellContentClick), then leaves the edit
    Public Shared Sub ClickCheckCell(ByVal dgv As DataGridView, ByVal col As String, ByVal row As Integer)
        dgv.CurrentCell = dgv(col, row)
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, New Object() {New DataGridViewCellEventArgs(dgv.Columns(col).Index, row)})
        dgv.EndEdit()
    End Sub

    'Double-clicks a grid cell as Mono's grid does (the cell current and in edit, then CellDoubleClick)
    Public Shared Sub DoubleClickCell(ByVal dgv As DataGridView, ByVal col As String, ByVal row As Integer)
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(True)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, New Object() {New DataGridViewCellEventArgs(dgv.Columns(col).Index, row)})
    End Sub

    'Clicks a grid cell with the left button (mouse down and up on the cell)
    Public Shared Sub ClickCell(ByVal dgv As DataGridView, ByVal col As String, ByVal row As Integer)
        For Each sEvent As String In {"OnCellMouseDown", "OnCellMouseUp"}
            GetType(DataGridView).GetMethod(sEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv, New Object() {New DataGridViewCellMouseEventArgs(dgv.Columns(col).Index, row, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))})
        Next
    End Sub

    'Picks an entry of a combo cell by its shown text, as the user does (begin edit, choose, end edit)
    Public Shared Sub PickCombo(ByVal dgv As DataGridView, ByVal col As String, ByVal row As Integer, ByVal display As String)
        dgv.CurrentCell = dgv(col, row)
        dgv.BeginEdit(False)
        With CType(dgv.EditingControl, ComboBox)
            .SelectedIndex = .FindStringExact(display)
        End With
        dgv.EndEdit()
    End Sub

    'The text the stand-in Excel wrote when the export made it visible (the path is printed on the console)
    Public Shared Function CaptureExcel(ByVal act As Action) As String()
        Dim sw As New StringWriter
        Dim old As TextWriter = Console.Out
        Console.SetOut(sw)
        Try
            act()
        Finally
            Console.SetOut(old)
        End Try
        Dim sFile As String = sw.ToString().Trim()
        If Not File.Exists(sFile) Then Return New String() {}
        Dim lines() As String = File.ReadAllLines(sFile)
        File.Delete(sFile)
        Return lines
    End Function
End Class

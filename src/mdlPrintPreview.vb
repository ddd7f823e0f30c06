' Runs the external form-design program for preview or printing and keeps the calling form locked
' until it ends. PrintRootForm and PrintCustID must be set before PrintPreview is called.
' PrintPreview disables and minimises that form, saves its window state in mPrevWindowState and
' starts the process. The Exited handler later releases the process and restores the form from the
' saved state.
Imports System.Diagnostics
Imports System.Windows.Forms
Imports cymefen.basFileExist

Module mdlPrintPreview
    Private WithEvents mDesignEdit As Process
    Private mPrintRootForm As Form
    Private mPrintCustID As Long
    Private mPrevWindowState As FormWindowState

    '20100317
    Public Property PrintRootForm() As Form
        Get
            PrintRootForm = mPrintRootForm
        End Get
        Set(ByVal Value As Form)
            mPrintRootForm = Value
        End Set
    End Property

    '20100317
    Public Property PrintCustID() As Long
        Get
            PrintCustID = mPrintCustID
        End Get
        Set(ByVal Value As Long)
            mPrintCustID = Value
        End Set
    End Property

    '20100317
    '書式デザイン切り離し、プレビュー、印刷呼び出し関数
    'bPrint                : 印刷ON/OFF
    'sPattern1             : 名称１
    'sPattern2             : 名称２
    'bMinister             : 代行者ON/OFF
    Public Sub PrintPreview(ByVal bPrint As Boolean, ByVal sPattern1 As String,
                            ByVal sPattern2 As String, ByVal bMinister As Boolean)
        Dim sAppPath As String
        Dim Print As String
        Dim Minister As String
        Dim bDisabled As Boolean = False

        Try
            sAppPath = AppPath & "\WsDesignDummyWisky.exe"

            'ファイルが存在していない？
            If Not IsFile(sAppPath) Then
                ' The check runs before the form is touched, so a missing program leaves the form
                ' enabled and unchanged.
                MsgBox("書式印刷機能がインストールされていません。起動できませんでした。　",
                       MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation,
                       "印刷／プレビュー失敗")
                Exit Sub
            End If

            PrintRootForm.Enabled = False
            mPrevWindowState = PrintRootForm.WindowState
            ' Marks that the catch block must restore the form if a later step throws.
            bDisabled = True
            PrintRootForm.WindowState = FormWindowState.Minimized

            ' Events are turned off before the previous process is released, so its ending cannot
            ' run the exit handler and re-enable the form during this call.
            If Not mDesignEdit Is Nothing Then
                mDesignEdit.EnableRaisingEvents = False
                mDesignEdit.Close()
                mDesignEdit.Dispose()
                mDesignEdit = Nothing
            End If
            mDesignEdit = New Process
            ' Hook up the Exited event handler (among others)
            AddHandler mDesignEdit.Exited, AddressOf mDesignEdit_Exited
            mDesignEdit.EnableRaisingEvents = True
            ' Marshals Exited onto the form's thread so the handler can change the form.
            mDesignEdit.SynchronizingObject = PrintRootForm
            ' Need to set StartInfo.FileName for the Process we have just created
            ' before Starting it!
            mDesignEdit.StartInfo.FileName = sAppPath
            'デザインアプリに渡す印刷・代行者パラメータ変換
            If bPrint Then
                Print = "1"
            Else
                Print = "0"
            End If
            If bMinister Then
                Minister = "1"
            Else
                Minister = "0"
            End If

            ' Fields are joined with #. Customer ID 12, patterns A and B, printing on and the
            ' agent flag off give 12#A#B#1#0.
            mDesignEdit.StartInfo.Arguments = PrintCustID & "#" & sPattern1 & "#" &
                                              sPattern2 & "#" & Print & "#" & Minister

            mDesignEdit.Start()

        Catch ex As Exception
            If bDisabled Then
                PrintRootForm.Enabled = True
                PrintRootForm.WindowState = mPrevWindowState
            End If
            MsgBox("デザインDLLの呼び出し失敗", vbExclamation + vbOKCancel, "例外が発生しました")
        End Try

    End Sub

    '20100708
    '書式デザイン終了イベント
    Private Sub mDesignEdit_Exited(sender As Object, e As EventArgs) _
        Handles mDesignEdit.Exited

        ' Errors are ignored so the form is still re-enabled and restored if closing the process
        ' fails.
        On Error Resume Next

        If Not mDesignEdit Is Nothing Then
            mDesignEdit.EnableRaisingEvents = False
            mDesignEdit.Close()
            mDesignEdit.Dispose()
            mDesignEdit = Nothing
        End If

        PrintRootForm.Enabled = True
        PrintRootForm.WindowState = mPrevWindowState

        On Error GoTo 0

    End Sub
End Module

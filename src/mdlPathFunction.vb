' Trims or adds trailing backslashes on paths. It also exposes the application, local application
' data and documents folders without a trailing backslash. Each folder property fills its private
' field on first read and returns the cached value afterward. Because the check is on length, an
' empty result is looked up again on the next read.
Option Explicit On
Option Strict On


Module mdlPathFunction

    '-------------------------------------------------------------------------------
    ' パス関連関数
    '
    ' VBでよく使うパスに関する関数をモジュールにまとめた。
    '-------------------------------------------------------------------------------

    'NETを利用してアプリのパス、アプリデータのパスやマイドキュメントのパスを取得するように変更

    Private mstrAppPath As String
	''' <summary>
	''' Strips every trailing backslash, not just one. 'C:\Work\\' gives 'C:\Work', and '\' gives an
	''' empty string.
	''' </summary>
	Public Function CutPathBackslash(PathName As String) As String
		Do While Len(PathName) > 0
			If Microsoft.VisualBasic.Right(PathName, Len("\")) = "\" Then   'エラー対策
				PathName = Microsoft.VisualBasic.Left(PathName, Len(PathName) - Len("\"))
			Else
				Exit Do
			End If
		Loop
		CutPathBackslash = PathName
	End Function

	Public Function AddPathBackslash(PName As String) As String
		On Error Resume Next
		' Appends exactly one backslash when it is missing, so a file name can be joined directly.
		' An empty string becomes '\'.
		If Microsoft.VisualBasic.Right(PName, 1) <> "\" Then PName = PName & "\"
		AddPathBackslash = PName
		On Error GoTo 0
	End Function

    '-------------------------------------------------------------------------------
    '　機能：アプリケーションのパスを取得
    '-------------------------------------------------------------------------------
    Public Const CORP_FOLDER As String = "SampleCorp"

    Private Sub SetAppPath()
        mstrAppPath = My.Application.Info.DirectoryPath
        ' Removing the trailing backslash turns a drive root like 'C:\' into 'C:'. Joining a file
        ' name therefore needs AddPathBackslash first.
        If Microsoft.VisualBasic.Right(mstrAppPath, 1) = "\" Then   'エラー対策
            mstrAppPath = Microsoft.VisualBasic.Left(mstrAppPath, Len(mstrAppPath) - 1)
        End If
    End Sub

    Public ReadOnly Property AppPath() As String
        Get
            ' The length of an unset field is 0, so the first read fills the cache.
            If Len(mstrAppPath) = 0 Then
                SetAppPath()
            End If
            AppPath = mstrAppPath
        End Get
    End Property

    Private mstrAppDataPath As String

    Private Sub SetAppDataPath()
        ' LocalApplicationData is the per-user, non-roaming folder. The same single
        ' trailing-backslash removal as in SetAppPath follows.
        mstrAppDataPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData)
        If Microsoft.VisualBasic.Right(mstrAppDataPath, 1) = "\" Then   'エラー対策
            mstrAppDataPath = Microsoft.VisualBasic.Left(mstrAppDataPath, Len(mstrAppDataPath) - 1)
        End If
    End Sub

    Public ReadOnly Property AppDataPath() As String
        Get
            If Len(mstrAppDataPath) = 0 Then
                SetAppDataPath()
            End If
            AppDataPath = mstrAppDataPath
        End Get
    End Property

    Private mstrMyDocumentPath As String

    Private Sub SetMyDocumentPath()
        ' SpecialFolder.Personal resolves to the user's documents folder.
        mstrMyDocumentPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        If Microsoft.VisualBasic.Right(mstrMyDocumentPath, 1) = "\" Then   'エラー対策
            mstrMyDocumentPath = Microsoft.VisualBasic.Left(mstrMyDocumentPath, Len(mstrMyDocumentPath) - 1)
        End If
    End Sub

    Public ReadOnly Property MyDocumentPath() As String
        Get
            If Len(mstrMyDocumentPath) = 0 Then
                SetMyDocumentPath()
            End If
            MyDocumentPath = mstrMyDocumentPath
        End Get
    End Property


End Module

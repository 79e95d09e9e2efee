Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Namespace Global.MOSCommon

    Module MOSCommon

#Region "ファイル"

        ' CSIDLの番号(SpecialFolderの値と同じ)からフォルダを求める
        Public Function GetFolderPath(ByVal csidl As Integer) As String
            ' The integer is cast directly to Environment.SpecialFolder, whose values equal the
            ' CSIDL numbers, so CSIDL_LOCAL_APPDATA (&H1C) gives the local application data
            ' folder.
            Return Environment.GetFolderPath(CType(csidl, Environment.SpecialFolder))
        End Function

        ' ファイルかフォルダが存在するか(ワイルドカード可)
        Public Function FileExist(ByVal FilePath As String) As Boolean
            On Error GoTo ErrHandle
            ' Without "*" or "?" the path is tested as either a file or a folder. Any error jumps
            ' to ErrHandle, which is reached only that way because every normal path returns
            ' first.
            If FilePath.IndexOfAny({"*"c, "?"c}) < 0 Then
                Return System.IO.File.Exists(FilePath) OrElse System.IO.Directory.Exists(FilePath)
            End If
            ' A wildcard may appear only in the last segment: the text up to the last "\" or "/"
            ' is the folder to search and the rest is the pattern. With no separator the folder
            ' part is empty, the search raises an error, and the result is False.
            Dim Sep As Integer = FilePath.LastIndexOfAny({"\"c, "/"c})
            Return System.IO.Directory.GetFileSystemEntries(FilePath.Substring(0, Sep + 1), FilePath.Substring(Sep + 1)).Length > 0
ErrHandle:
            Return False
        End Function

        Public Function ReadTextFile(ByVal FilePath As String) As String
            ' The text is read as UTF-8.
            Return System.IO.File.ReadAllText(FilePath, System.Text.Encoding.UTF8)
        End Function

        Public Function Get_File_Size(ByVal FilePath As String) As Long
            ' FileLen gives the size in bytes.
            Return FileLen(FilePath)
        End Function

        ' 保存されたブック(zip)をフォルダに展開する
        Public Sub DecompressFile(ByVal ZipFile As String, ByVal Folder As String)
            System.IO.Compression.ZipFile.ExtractToDirectory(ZipFile, Folder)
        End Sub

        ' フォルダを中身ごと削除する
        Public Sub RemoveFolder(ByVal Folder As String, ByVal Flag As Integer)
            ' The delete is recursive and only runs when the folder exists, so removing a missing
            ' folder does nothing.
            If System.IO.Directory.Exists(Folder) Then System.IO.Directory.Delete(Folder, True)
        End Sub

        ' 練習用にコピーした文書を開く
        Public Sub ActivateDocument(ByVal FilePath As String)
            On Error Resume Next
            ' Process.Start opens the file with the program associated with its type. Errors such
            ' as a missing file are ignored.
            Process.Start(FilePath)
        End Sub

#End Region

#Region "採点"

        ' 値が許容誤差の範囲内にあるか
        Public Function ValueCheckWithError(ByVal Value As Double, ByVal Expected As Double, ByVal Margin As Double) As Boolean
            ' The bound is inclusive. For example, Value 12 with Expected 10 passes with Margin 2
            ' (|12 − 10| = 2 ≤ 2) but fails with Margin 1.
            Return Math.Abs(Value - Expected) <= Margin
        End Function

#End Region

#Region "メッセージ"

        Public Sub MsgBoxError(ByVal Message As String)
            ' All three message helpers use the application title as the caption.
            MsgBox(Message, MsgBoxStyle.Critical, EXCEL2010.My.Application.Info.Title)
        End Sub

        Public Function MsgBoxYesNo(ByVal Message As String) As MsgBoxResult
            Return MsgBox(Message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, EXCEL2010.My.Application.Info.Title)
        End Function

        Public Sub MsgBoxNotice(ByVal Message As String)
            MsgBox(Message, MsgBoxStyle.Information, EXCEL2010.My.Application.Info.Title)
        End Sub

        ' ｴﾗｰ表示が可能なら表示し、できなければ後で表示するため保持する
        Public Sub ErrorReportDisp(ByVal Message As String)
            ' While ErrorDisplayFlag is False, the message is only held in ErrorDisplayStr. A
            ' later call overwrites it, so only the last held message remains.
            If ErrorDisplayFlag Then
                MsgBoxError(Message)
            Else
                ErrorDisplayStr = Message
            End If
        End Sub

        Public Function GetMessageByID(ByVal MessageID As Integer) As String
            Select Case MessageID
                Case 20001
                    Return ProductNameStr & "が操作中です。ダイアログがオープンされていれば閉じてください。"
                ' Only 20001 is known, and any other ID gives an empty string.
                Case Else
                    Return ""
            End Select
        End Function

#End Region

#Region "ウィンドウ・プロセス"

        ' 画面を応答させながら指定秒数待つ
        Public Sub WaitSecond(ByVal Seconds As Double)
            Dim Limit As Date = Now.AddSeconds(Seconds)
            ' DoEvents keeps the forms responsive during the wait, and the 10 ms sleep stops the
            ' loop from spinning the CPU.
            Do While Now < Limit
                System.Windows.Forms.Application.DoEvents()
                System.Threading.Thread.Sleep(10)
            Loop
        End Sub

        ' ウィンドウを持つプロセスを終了する
        Public Sub TerminateApplication(ByVal ClassName As String, ByVal Title As String)
            On Error Resume Next
            Dim hWnd As Integer = FindWindow(ClassName, Title)
            ' FindWindow returns 0 when no window matches the class and title, so there is no
            ' process to kill.
            If hWnd = 0 Then Exit Sub
            Dim ProcessID As Integer
            ' The process ID comes back through the ByRef argument, and the function's own return
            ' value is not used.
            GetWindowThreadProcessId(hWnd, ProcessID)
            Process.GetProcessById(ProcessID).Kill()
        End Sub

        Public Sub CloseWindowByClassName(ByVal ClassName As String)
            Dim hWnd As Integer = FindWindow(ClassName, Nothing)
            ' PostMessage queues WM_CLOSE and returns at once, so the window may still be open
            ' when this returns.
            If hWnd <> 0 Then PostMessage(hWnd, WM_CLOSE, 0, 0)
        End Sub

        ' 起動中のWordを終了する
        Public Sub QuitAppWord()
            On Error Resume Next
            ' GetObject with no path attaches to a running Word instance. When none runs, the
            ' error is skipped and ox stays Nothing.
            Dim ox As Object = GetObject(, "Word.Application")
            If Not ox Is Nothing Then
                ox.Application.Quit()
            End If
        End Sub

#End Region

#Region "ヘルプ"

        Public Function Show_HTMLHelp_ConTextID(ByVal hWnd As Integer, ByVal HelpFile As String, ByVal ContextID As Integer) As Integer
            Return HtmlHelp(hWnd, HelpFile, HH_HELP_CONTEXT, ContextID)
        End Function

        Public Sub Close_HTMLHelp()
            HtmlHelp(0, Nothing, HH_CLOSE_ALL, 0)
        End Sub

#End Region

#Region "レジストリ"

        Private Const BrowserChoiceKey As String = "Software\Microsoft\Windows\Shell\Associations\UrlAssociations\http\UserChoice"
        ''' <summary>
        ''' Holds the user's earlier "Progid" between the Mode 0 and Mode 1 calls, so the two must
        ''' run in that order in the same process.
        ''' </summary>
        Private SavedBrowser As Object

        ' 0: 既定のブラウザを退避してInternet Explorerにする  1: 元に戻す
        Public Sub ChangeDefaultBrowser(ByVal Mode As Integer)
            On Error Resume Next
            ' CreateSubKey opens the key or creates it when it is missing, under the current user.
            Using Key As RegistryKey = Registry.CurrentUser.CreateSubKey(BrowserChoiceKey)
                If Mode = 0 Then
                    SavedBrowser = Key.GetValue("Progid")
                    Key.SetValue("Progid", "IE.HTTP")
                ElseIf SavedBrowser Is Nothing Then
                    Key.DeleteValue("Progid", False)
                Else
                    Key.SetValue("Progid", SavedBrowser)
                End If
            End Using
        End Sub

        Public Function GetKeyValue(ByVal KeyName As String, ByVal ValueName As String, ByRef Value As String) As Boolean
            On Error GoTo ErrHandle
            ' The key under HKEY_LOCAL_MACHINE is opened read-only. A missing key or value returns
            ' False and leaves Value unchanged.
            Using Key As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyName, False)
                If Key Is Nothing Then Return False
                Dim Data As Object = Key.GetValue(ValueName)
                If Data Is Nothing Then Return False
                Value = CStr(Data)
                Return True
            End Using
ErrHandle:
            Return False
        End Function

        Public Function SetKeyValue(ByVal KeyName As String, ByVal ValueName As String, ByVal Value As String) As Boolean
            On Error GoTo ErrHandle
            ' OpenSubKey does not create the key, so SetKeyValue fails with False unless
            ' BaseKeyName or KeyName already exists.
            Using Key As RegistryKey = Registry.LocalMachine.OpenSubKey(KeyName, True)
                If Key Is Nothing Then Return False
                Key.SetValue(ValueName, Value)
                Return True
            End Using
ErrHandle:
            Return False
        End Function

        Public Sub DeleteKey()
            On Error Resume Next
            ' Removes the whole BaseKeyName tree. False means an absent key raises no error.
            Registry.LocalMachine.DeleteSubKeyTree(BaseKeyName, False)
        End Sub

        ' 成績の書き込み、読み込み、削除ができるか
        Public Function regtest() As Boolean
            On Error GoTo ErrHandle
            Dim Work As String = ""
            ' The check writes a test value, reads it back, and deletes it. It is True only when
            ' all three steps succeed and the read value matches.
            If Not SetKeyValue(BaseKeyName, "regtest", "regtest") Then Return False
            If Not GetKeyValue(BaseKeyName, "regtest", Work) Then Return False
            Using Key As RegistryKey = Registry.LocalMachine.OpenSubKey(BaseKeyName, True)
                Key.DeleteValue("regtest")
            End Using
            Return Work = "regtest"
ErrHandle:
            Return False
        End Function

        Public Function RegOpenQueryValue(ByVal hKey As Integer, ByVal SubKey As String, ByVal ValueName As String, ByRef Value As Object) As Integer
            On Error GoTo ErrHandle
            ' The hKey constants, such as HKEY_CURRENT_USER, have the same bit patterns as
            ' RegistryHive members, so the cast selects the hive. A missing subkey leaves Key as
            ' Nothing, the next line raises an error, and the result is 2.
            Using Key As RegistryKey = RegistryKey.OpenBaseKey(CType(hKey, RegistryHive), RegistryView.Default).OpenSubKey(SubKey, False)
                Value = Key.GetValue(ValueName)
                If Value Is Nothing Then Return 2
                ' 0 (REG_ERROR_SUCCESS) means the value was found, and 2 covers both a missing
                ' value and any error.
                Return REG_ERROR_SUCCESS
            End Using
ErrHandle:
            Return 2
        End Function

        Public Function RegOpenSetValue(ByVal hKey As Integer, ByVal SubKey As String, ByVal ValueName As String, ByVal ValueType As Integer, ByVal Value As Object) As Integer
            On Error GoTo ErrHandle
            Using Key As RegistryKey = RegistryKey.OpenBaseKey(CType(hKey, RegistryHive), RegistryView.Default).CreateSubKey(SubKey)
                ' Only REG_DWORD stores a DWord. Every other ValueType is stored as a string.
                Key.SetValue(ValueName, Value, If(ValueType = REG_DWORD, RegistryValueKind.DWord, RegistryValueKind.String))
                Return REG_ERROR_SUCCESS
            End Using
ErrHandle:
            Return 2
        End Function

#End Region

    End Module

End Namespace

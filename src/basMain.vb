' Runs startup and shutdown, grades answers, stores scores and picks questions. Main stops if
' another copy of the program is already running, sets up shared state, clears the question grid
' and then loads the five question categories into it, and reads past results from the registry.
' Program_End writes those results back and closes everything. Questions live in the ShikenInfo
' grid, indexed by category (BunruiNo) and question. HistoryInfo slot 0 holds the current session,
' and slots 1 to MAX_HISTORY hold past sessions, saved as one registry value per field with the
' slot number appended. CheckQuestion, CalcTotal and CalcScore work on slot 0, and DispNext picks
' the next question and calls AskQuestion to show it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32.Registry

Module basMain

    ''' <summary>
    ''' Runs startup in a fixed order. Returns False when another instance is running, when
    ''' CheckOfficeApp reports True or when LoadData fails, and True otherwise. Because of On Error
    ''' Resume Next, a runtime error in any other step is skipped and startup carries on.
    ''' </summary>
    Public Function Main() As Boolean
        On Error Resume Next

        '「連続起動不可」 2回目の起動は警告を出して終了します

        If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            ' GetProcessesByName includes this process, so an upper bound above 0 means at least
            ' two processes share the name; the later one reports and returns False.
            Call MsgBoxError("既に起動されています。" & vbCrLf & "終了します。")
            Return False
        End If

        ' CheckOfficeApp returning True ends startup with False before any environment, question
        ' or score data is set up.
        Call AssignAppVariable()
        ' 変数の初期化

        If CheckOfficeApp() Then Return False

        ' SetEnvironment must run before SetQuestion. It initializes every grid entry and blanks
        ' the Before and After strings of all 5 x 20 x 4 sub-questions, so running it afterwards
        ' would wipe text that SetQuestion loaded.
        Call AssignEnvironment()
        ' 環境設定

        Call SetEnvironment()
        ' 環境設定

        Call SetQuestion()
        ' 問題設定

        PreviousFileName = Nothing

        ' ｴﾗｰ表示が可能な状態か
        ErrorDisplayFlag = True
        ErrorDisplayStr = Nothing

        ' 表示状態を初期化
        DisplayFlag = True

        ' StartDay holds today's date without a time, while ProgramStartTime below records the
        ' full moment.
        StartDay = VB.Today

        ' 体験版用制限

        DF_Trial = False

        '----------------------------------------------------------------------
        ' 作業領域サイズ取得
        '----------------------------------------------------------------------
        WorkRect.Right = GetSystemMetrics(SM_CXSCREEN)
        WorkRect.Bottom = GetSystemMetrics(SM_CYSCREEN)

        ' GetSystemMetrics gives the screen size in pixels; multiplying by twips per pixel and
        ' dividing by 20 turns it into points. At 15 twips per pixel, a 1920 x 1080 screen gives
        ' Right 1440 and Bottom 810. Left and Top are scaled too but keep whatever value WorkRect
        ' already held.
        WorkRect.Left = WorkRect.Left * VB6.TwipsPerPixelX() / 20
        WorkRect.Right = WorkRect.Right * VB6.TwipsPerPixelX() / 20
        WorkRect.Top = WorkRect.Top * VB6.TwipsPerPixelY() / 20
        WorkRect.Bottom = WorkRect.Bottom * VB6.TwipsPerPixelY() / 20

        ProgramStartTime = VB.Now

        ' On failure LoadData has already shown its own message and deleted the registry key, so
        ' Main only passes False on.
        If Not LoadData() Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Tears down in order: help window, SaveData, QuitApp, then every open form. Errors are
    ''' ignored so each later step still runs even if an earlier one fails.
    ''' </summary>
    Sub Program_End()
        On Error Resume Next

        Call Close_HTMLHelp()

        Call SaveData()
        Call QuitApp()

        ' フォームをすべて閉じる
        Dim i As Short
        ' Forms are closed from the highest index down because closing removes a form from
        ' OpenForms; the count check ends the loop early if closing one form has already closed
        ' the rest.
        For i = My.Application.OpenForms.Count - 1 To 0 Step -1
            If 0 = My.Application.OpenForms.Count Then Exit For
            My.Application.OpenForms.Item(i).Close()
        Next

        'アプリケーションが表示されたままの場合に無理矢理消す
        Dim wHwnd As Integer
        ' If a window of the main class is still found after the forms have closed,
        ' TerminateApplication forces it away, and the one-second wait gives that time to finish
        ' before RestoreAllOptions runs.
        wHwnd = FindWindow(ParentClassName, Nothing)
        If wHwnd <> 0 Then
            Call TerminateApplication(ParentClassName, Nothing)
        End If

        Call WaitSecond(1)

        ' アプリケーションの状態を復帰します

        Call RestoreAllOptions()

        Exit Sub
    End Sub

    ''' <summary>
    ''' Each of the five loaders runs even if an earlier one raises an error, because of On Error
    ''' Resume Next.
    ''' </summary>
    Sub SetQuestion()
        '-------------------------------------------------------------------------------
        ' 機能      : 問題を読み込みます
        '-------------------------------------------------------------------------------
        On Error Resume Next

        ' 問題の読み込み
        SetQuestion1()      ' 基本操作
        SetQuestion2()      ' グラフ編集
        SetQuestion3()      ' 補助機能
        SetQuestion4()      ' 関数
        SetQuestion5()      ' データベース
    End Sub

    ''' <summary>
    ''' Grades the current question (BunruiNo, QuestionNo) and records the outcome in HistoryInfo(0)
    ''' at position QuestionNoNow. The category checker sets Q1 to Q4, one flag per sub-question.
    ''' The question passes only when the first SetsumonCount flags are all True. ForceCorrect marks
    ''' every sub-question correct whatever the checker decided.
    ''' </summary>
    Function CheckQuestion(Optional ByVal ForceCorrect As Boolean = False) As Boolean
        On Error Resume Next

        Dim Result As Boolean
        Dim Cnt As Short

        Call EveCheckQuestion()

        Cnt = ShikenInfo(BunruiNo, QuestionNo).SetsumonCount

        ' The flags are cleared first, so a checker that leaves one unset counts that sub-question
        ' as wrong rather than carrying over the previous question's flag.
        Q1 = False
        Q2 = False
        Q3 = False
        Q4 = False

        ' A BunruiNo outside 0 to 4 runs no checker, so every flag stays False unless ForceCorrect
        ' is set.
        Select Case BunruiNo
            Case 0
                Result = CheckQ1(QuestionNo)
            Case 1
                Result = CheckQ2(QuestionNo)
            Case 2
                Result = CheckQ3(QuestionNo)
            Case 3
                Result = CheckQ4(QuestionNo)
            Case 4
                Result = CheckQ5(QuestionNo)
        End Select

        If True = ForceCorrect Then
            Q1 = True
            Q2 = True
            Q3 = True
            Q4 = True
        End If

        ' The checker's own return value is replaced here, so the outcome depends only on the
        ' flags. Example: Cnt = 2 with Q1 and Q2 True passes even if Q3 is False, while Cnt = 0 or
        ' above 4 always fails.
        Result = False
        If 1 = Cnt And Q1 = True Then
            Result = True
        ElseIf 2 = Cnt And Q1 = True And Q2 = True Then
            Result = True
        ElseIf 3 = Cnt And Q1 = True And Q2 = True And Q3 = True Then
            Result = True
        ElseIf 4 = Cnt And Q1 = True And Q2 = True And Q3 = True And Q4 = True Then
            Result = True
        End If

        ' The result always goes to history slot 0, the current session. It is indexed by position
        ' in the session (QuestionNoNow), not by QuestionNo.
        ' 結果の保存
        HistoryInfo(0).ScoreInfo(QuestionNoNow).Correct = Result
        HistoryInfo(0).ScoreInfo(QuestionNoNow).DateTime = VB.Now
        HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon(0) = Q1
        HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon(1) = Q2
        HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon(2) = Q3
        HistoryInfo(0).ScoreInfo(QuestionNoNow).Setsumon(3) = Q4

        ' CalcTotal recounts answered and correct questions for the chapter only after this result
        ' has been stored.
        Call CalcTotal()

        Return Result
    End Function

    Sub AssignEnvironment()
        OleServerBusyMes = GetMessageByID(20001)
    End Sub

    Sub TaskTrayShowWindow(ByRef cmd As Short)
        ' タスクトレイの表示/非表示
        On Error Resume Next

        Return
    End Sub

    ''' <summary>
    ''' Closes popups owned by the main window. GetLastActivePopup returns the window itself when no
    ''' popup is open, and otherwise the most recent popup, which is sent WM_CLOSE.
    ''' </summary>
    Public Sub CloseModalDialogs()
        ' アプリケーション のメインウィンドウにすわっているモーダルダイアログを余すことなく消滅させます

        'Visual Basic 6.0 Development Tips & Sample Applications
        'http://www.microsoft.com/japan/msdn/vbasic/vb6/develop/tips/655.asp

        On Error Resume Next

        Dim hWndLastPopup As Integer
        Dim hWnd As Integer
        Dim i As Integer

        hWnd = FindWindow(ParentClassName, Nothing)
        ' Three passes handle up to three stacked dialogs per call. PostMessage only queues the
        ' close, so the one-second wait lets the dialog go away before the next lookup.
        For i = 0 To 2
            hWndLastPopup = GetLastActivePopup(hWnd)
            If (hWndLastPopup <> hWnd) Then
                PostMessage(hWndLastPopup, WM_CLOSE, 0&, 0&)
                Call WaitSecond(1)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Resets the question grid (5 categories x 20 questions x 4 sub-questions) and every history
    ''' slot, before questions or scores are loaded into them.
    ''' </summary>
    Sub SetEnvironment()
        On Error Resume Next

        Dim BunNo, ChapNo As Integer

        For BunNo = 0 To 4
            For ChapNo = 0 To 19
                ShikenInfo(BunNo, ChapNo).Initialize()

                Dim SetsuNo As Integer

                For SetsuNo = 0 To 3
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforeQuestion = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforePara1 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforePara2 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforePara3 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforePara4 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforePara5 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).BeforePara6 = ""

                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterQuestion = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterPara1 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterPara2 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterPara3 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterPara4 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterPara5 = ""
                    ShikenInfo(BunNo, ChapNo).QuestionInfo(SetsuNo).AfterPara6 = ""
                Next SetsuNo
            Next ChapNo
        Next BunNo

        Dim i, j As Integer

        For i = 0 To MAX_HISTORY
            HistoryInfo(i).Initialize()
            ' ScoreInfo entries 0 to 20 are initialized here, so each slot must hold at least 21
            ' entries.
            For j = 0 To 20
                HistoryInfo(i).ScoreInfo(j).Initialize()
            Next
        Next

        ' 操作方向ディレクトりの設定

        SourceDir = My.Application.Info.DirectoryPath & "\"
        ' Both directories end in a backslash so that file names can be appended directly.
        InstallDir = My.Application.Info.DirectoryPath & "\"

    End Sub

    ''' <summary>
    ''' Reads past results for slots 1 to MAX_HISTORY from values under BaseKeyName. Returns True
    ''' only if the key exists under HKEY_LOCAL_MACHINE, regtest passes and every stored value
    ''' converts. Any failure, including a CDate or CShort that cannot convert, jumps to LoadError.
    ''' Slot 0, the current session, is never loaded here.
    ''' </summary>
    Function LoadData() As Boolean
        Dim ChapterNo As Short
        Dim QuestionNo As Short
        Dim SetsumonNo As Short
        Dim AddrCnt As Short

        Dim Count As Short
        Dim Result() As String
        Dim Work As String

        Work = ""
        On Error Resume Next

        ' This replaces the Resume Next set just above, so from here on errors are not skipped but
        ' sent to LoadError.
        On Error GoTo LoadError

        LoadData = False

        ' The key is opened read-only just to test that it exists and is closed at once; the
        ' values themselves are read through GetKeyValue.
        Dim BaseKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(BaseKeyName, False)
        If Not BaseKey Is Nothing Then
            BaseKey.Close()
            If regtest() Then
                LoadData = True
            End If
        End If

        If False = LoadData Then
            GoTo LoadError
        End If

        For ChapterNo = 1 To 2
            Call GetKeyValue(BaseKeyName, "TestDate1", Work)
            Call WaitSecond(1)
        Next ChapterNo

        ' Each field is stored as its own value, named with the slot number appended, such as
        ' TestDate3 or Mark3 for slot 3. An empty or missing value leaves the field as
        ' SetEnvironment initialized it.
        For ChapterNo = 1 To MAX_HISTORY
            ' 過去の１０回分の成績を読み込みます。(デバッグ用 2000/3/30)
            With HistoryInfo(ChapterNo)
                ' 受験開始日
                If GetKeyValue(BaseKeyName, "TestDate" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        .TestDate = CDate(Work)
                    End If
                End If

                ' 章番号
                If GetKeyValue(BaseKeyName, "ChapterNo" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        .ChapterNo = CShort(Work)
                    End If
                End If
                ' 章内乱数
                If GetKeyValue(BaseKeyName, "Randum" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        .Randum = CShort(Work)
                    End If
                End If
                ' 今回の章でのトータルスコア
                If GetKeyValue(BaseKeyName, "TotalScore" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        .TotalScore = CShort(Work)
                    End If
                End If
                ' 今回の章でのトータル時間
                If GetKeyValue(BaseKeyName, "TotalTime" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        .TotalTime = CDate(Work)
                    End If
                End If

                ' 問題を解いた時刻
                If GetKeyValue(BaseKeyName, "DateTime" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        ' List values are comma-separated, with one element per ScoreInfo entry in
                        ' index order. Empty elements are skipped, so that entry keeps its value.
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        For QuestionNo = 0 To Result.Length - 1
                            If Result(QuestionNo) <> vbNullString Then
                                .ScoreInfo(QuestionNo).DateTime = CDate(Result(QuestionNo))
                            End If
                        Next
                    End If
                End If
                ' その問題が何番目の問題か
                If GetKeyValue(BaseKeyName, "Number" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        For QuestionNo = 0 To Result.Length - 1
                            If Result(QuestionNo) <> vbNullString Then
                                .ScoreInfo(QuestionNo).Number = CShort(Result(QuestionNo))
                            End If
                        Next
                    End If
                End If
                ' その問題の章番号
                If GetKeyValue(BaseKeyName, "ChapterNumber" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        For QuestionNo = 0 To Result.Length - 1
                            If Result(QuestionNo) <> vbNullString Then
                                .ScoreInfo(QuestionNo).ChapterNumber = CShort(Result(QuestionNo))
                            End If
                        Next
                    End If
                End If
                ' その問題の問題番号
                If GetKeyValue(BaseKeyName, "QuestionNumber" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        For QuestionNo = 0 To Result.Length - 1
                            If Result(QuestionNo) <> vbNullString Then
                                .ScoreInfo(QuestionNo).QuestionNumber = CShort(Result(QuestionNo))
                            End If
                        Next
                    End If
                End If
                ' 正誤ﾌﾗｸﾞ
                If GetKeyValue(BaseKeyName, "Correct" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        For QuestionNo = 0 To Result.Length - 1
                            If Result(QuestionNo) <> vbNullString Then
                                ' SaveData writes flags as CInt of a Boolean, so "-1" and "0" come
                                ' back through CBool as True and False.
                                .ScoreInfo(QuestionNo).Correct = CBool(Result(QuestionNo))
                            End If
                        Next
                    End If
                End If
                ' 今回の章/問題での説問ごとの正誤ﾌﾗｸﾞ
                If GetKeyValue(BaseKeyName, "Setsumon" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        ' Setsumon is one flat list in question order: all sub-question flags of
                        ' entry 0, then those of entry 1, and so on. Count is the number of flags
                        ' per entry, and AddrCnt walks the list. With 4 flags per entry and 84
                        ' elements, the outer loop runs QuestionNo from 0 to 20.
                        AddrCnt = 0
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        Count = (UBound(.ScoreInfo(0).Setsumon) - LBound(.ScoreInfo(0).Setsumon) + 1)

                        For QuestionNo = 0 To CShort(Result.Length / Count - 1)
                            For SetsumonNo = LBound(.ScoreInfo(QuestionNo).Setsumon) To UBound(.ScoreInfo(QuestionNo).Setsumon)
                                If Result(AddrCnt) <> vbNullString Then
                                    .ScoreInfo(QuestionNo).Setsumon(SetsumonNo) = CBool(Result(AddrCnt))
                                End If
                                AddrCnt = AddrCnt + 1
                            Next
                        Next
                    End If
                End If

                ' その問題の正誤
                If GetKeyValue(BaseKeyName, "Mark" & CStr(ChapterNo), Work) Then
                    If Work <> vbNullString Then
                        Result = VB.Split(Work, ",", -1, CompareMethod.Text)

                        For QuestionNo = 0 To Result.Length - 1
                            If Result(QuestionNo) <> vbNullString Then
                                .ScoreInfo(QuestionNo).Mark = CShort(Result(QuestionNo).ToString)
                            End If
                        Next
                    End If
                End If

            End With
        Next

        ' Reached only when the key check passed and every value converted.
        LoadData = True
        Exit Function

' Deleting the key means later starts also fail the existence test above until the key is created
' again.
LoadError:
        Call MsgBoxError("成績を読み込めませんでした。セットアップを再実行してください。")
        Call DeleteKey()
        LoadData = False
        Exit Function

    End Function

    ''' <summary>
    ''' Writes slots MAX_HISTORY down to 1 in the format LoadData reads. Slot 0 is not written, so
    ''' the current session reaches the registry only once it has been moved into slot 1, as
    ''' MoveScoreInfo does. The first SetKeyValue that returns False stops the save, shows an error
    ''' and deletes the key, and the function then returns False.
    ''' </summary>
    Function SaveData() As Boolean
        On Error Resume Next

        Dim ChapterNo As Short
        Dim QuestionNo As Short
        Dim SetsumonNo As Short
        Dim Work, Work1, Work2 As String

        ' 成績の保存をします
        For ChapterNo = MAX_HISTORY To 1 Step -1
            With HistoryInfo(ChapterNo)
                ' 受験開始日
                Work1 = CStr(.TestDate)
                If False = SetKeyValue(BaseKeyName, "TestDate" & CStr(ChapterNo), Work1) Then
                    GoTo SaveError
                End If
                ' 章番号
                If False = SetKeyValue(BaseKeyName, "ChapterNo" & CStr(ChapterNo), CStr(.ChapterNo)) Then
                    GoTo SaveError
                End If
                ' 章内乱数
                If False = SetKeyValue(BaseKeyName, "Randum" & CStr(ChapterNo), CStr(.Randum)) Then
                    GoTo SaveError
                End If
                ' 今回の章でのトータルスコア
                If False = SetKeyValue(BaseKeyName, "TotalScore" & CStr(ChapterNo), CStr(.TotalScore)) Then
                    GoTo SaveError
                End If
                ' 今回の章でのトータル時間
                Work2 = CStr(.TotalTime)
                If False = SetKeyValue(BaseKeyName, "TotalTime" & CStr(ChapterNo), Work2) Then
                    GoTo SaveError
                End If

                ' 問題を解いた時刻
                Work = vbNullString
                ' Each list gets a comma after every element, and Left(Work, Len(Work) - 1) cuts
                ' off the last one; for Number values 0, 1 and 2 this turns "0,1,2," into "0,1,2".
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    Work = Work & CStr(.ScoreInfo(QuestionNo).DateTime) & ","
                Next
                If False = SetKeyValue(BaseKeyName, "DateTime" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If

                ' その問題が何番目の問題か
                Work = vbNullString
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    Work = Work & CStr(.ScoreInfo(QuestionNo).Number) & ","
                Next
                If False = SetKeyValue(BaseKeyName, "Number" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If

                ' その問題の章番号
                Work = vbNullString
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    Work = Work & CStr(.ScoreInfo(QuestionNo).ChapterNumber) & ","
                Next
                If False = SetKeyValue(BaseKeyName, "ChapterNumber" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If

                ' その問題の問題番号
                Work = vbNullString
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    Work = Work & CStr(.ScoreInfo(QuestionNo).QuestionNumber) & ","
                Next
                If False = SetKeyValue(BaseKeyName, "QuestionNumber" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If

                ' 正誤フラグ
                Work = vbNullString
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    ' CInt(True) is -1 and CInt(False) is 0, the forms that CBool reads back in
                    ' LoadData.
                    Work = Work & CInt(.ScoreInfo(QuestionNo).Correct).ToString & ","
                Next
                If False = SetKeyValue(BaseKeyName, "Correct" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If

                ' 今回の章/問題での説問ごとの正誤フラグ
                Work = vbNullString
                ' Sub-question flags are flattened question by question, in the order the AddrCnt
                ' walk in LoadData expects.
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    For SetsumonNo = LBound(.ScoreInfo(QuestionNo).Setsumon) To UBound(.ScoreInfo(QuestionNo).Setsumon)
                        Work = Work & CInt(.ScoreInfo(QuestionNo).Setsumon(SetsumonNo)).ToString & ","
                    Next
                Next
                If False = SetKeyValue(BaseKeyName, "Setsumon" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If

                ' その問題の正誤
                Work = vbNullString
                For QuestionNo = LBound(.ScoreInfo) To UBound(.ScoreInfo)
                    Work = Work & .ScoreInfo(QuestionNo).Mark.ToString & ","
                Next
                If False = SetKeyValue(BaseKeyName, "Mark" & CStr(ChapterNo), VB.Left(Work, Len(Work) - 1)) Then
                    GoTo SaveError
                End If
            End With

        Next

        SaveData = True
        Exit Function

SaveError:
        Call MsgBoxError("成績の保存ができませんでした。セットアップを再実行してください。")
        Call DeleteKey()
        Exit Function
    End Function

    ''' <summary>
    ''' Returns a fixed Integer for each of the four OfficeCource values handled; any other value
    ''' leaves Rtn at 0.
    ''' </summary>
    Private Function MagicNumber() As Integer
        Dim Rtn As Integer

        Select Case OfficeCource
            Case 55
                Rtn = -1431695087
            Case 51
                Rtn = -1163255519
            Case 57
                Rtn = -894815951
            Case 53
                Rtn = -626376383
        End Select

        Return Rtn
    End Function

    ''' <summary>
    ''' Clears the current session's counters and results for its chapter. The loop stops one entry
    ''' short of UBound, so with entries 0 to 20 only entries 0 to 19 are cleared.
    ''' </summary>
    Sub ClearTotal()

        ' HistoryInfoの主要部を消去する

        On Error Resume Next

        Dim i, j As Short

        ' 通算回数、正解数

        AnsNum(HistoryInfo(0).ChapterNo) = 0
        CorrectNum(HistoryInfo(0).ChapterNo) = 0

        For i = LBound(HistoryInfo(0).ScoreInfo) To UBound(HistoryInfo(0).ScoreInfo) - 1
            ' FromOADate(0) is the OLE Automation base date, whose year is below 2000, so
            ' CalcTotal no longer counts the entry as answered.
            HistoryInfo(0).ScoreInfo(i).DateTime = Date.FromOADate(0)
            HistoryInfo(0).ScoreInfo(i).Correct = False

            ' The four flags match Q1 to Q4 in CheckQuestion.
            For j = 0 To 3
                HistoryInfo(0).ScoreInfo(i).Setsumon(j) = False
            Next

        Next

    End Sub

    ''' <summary>
    ''' The question text is assigned and CancelSaitenFlag is reset before Question_Start, so the
    ''' form starts with the new question already in place.
    ''' </summary>
    Sub AskQuestion()
        On Error Resume Next

        Call AssignAskString()

        ' 操作ウィンドウをアクティブにする
        Call ActivateQuestion()

        'クリップボードをクリアする
        My.Computer.Clipboard.Clear()
        CancelSaitenFlag = False
        frmQuestion.Question_Start()
    End Sub

    ''' <summary>
    ''' Builds the same text as GetAskString, directly in frmQuestion.txtQuestion: the question's
    ''' lead text, then one line per sub-question up to SetsumonCount. For a lead "A" with two
    ''' sub-questions "b" and "c", the box holds A, b and c, each followed by CRLF.
    ''' </summary>
    Private Sub AssignAskString()

        On Error Resume Next

        Dim SetsuNo As Short

        Dim ChapNo As Integer
        Dim QuesNo As Integer

        ChapNo = BunruiNo
        QuesNo = QuestionNo

        frmQuestion.txtQuestion.Text = ShikenInfo(ChapNo, QuesNo).Question & vbCrLf

        For SetsuNo = 0 To ShikenInfo(ChapNo, QuesNo).SetsumonCount - 1

            frmQuestion.txtQuestion.Text = frmQuestion.txtQuestion.Text & ShikenInfo(ChapNo, QuesNo).QuestionInfo(SetsuNo).Question & vbCrLf
        Next

    End Sub

    ''' <summary>
    ''' Returns the text that AssignAskString puts in the question box, for the same BunruiNo and
    ''' QuestionNo. A SetsumonCount of 0 gives only the lead line.
    ''' </summary>
    Function GetAskString() As String
        On Error Resume Next

        Dim SetsuNo As Short
        Dim ChapNo, QuesNo As Integer

        ChapNo = BunruiNo
        QuesNo = QuestionNo

        GetAskString = ShikenInfo(ChapNo, QuesNo).Question & vbCrLf

        For SetsuNo = 0 To ShikenInfo(ChapNo, QuesNo).SetsumonCount - 1
            GetAskString = GetAskString & ShikenInfo(ChapNo, QuesNo).QuestionInfo(SetsuNo).Question & vbCrLf
        Next SetsuNo

    End Function

    ''' <summary>
    ''' Recounts how many of entries 0 to 19 were answered and how many were correct, for the
    ''' current session's chapter. An entry counts as answered when its DateTime year is after 2000,
    ''' which leaves out unset dates and the zero date ClearTotal writes. Example: three entries
    ''' stamped by CheckQuestion, two of them Correct, give AnsNum 3 and CorrectNum 2.
    ''' </summary>
    Sub CalcTotal()
        Dim QuesNo As Short

        On Error Resume Next

        ' 今回の章での通算回数と正解数を求める
        ' 通算回数、正解数

        AnsNum(HistoryInfo(0).ChapterNo) = 0
        CorrectNum(HistoryInfo(0).ChapterNo) = 0

        For QuesNo = 0 To 19
            With HistoryInfo(0).ScoreInfo(QuesNo)

                ' 正解数
                If .Correct = True Then
                    CorrectNum(HistoryInfo(0).ChapterNo) = CorrectNum(HistoryInfo(0).ChapterNo) + 1
                End If
                ' 挑戦回数
                If .DateTime.Year > 2000 Then
                    AnsNum(HistoryInfo(0).ChapterNo) = AnsNum(HistoryInfo(0).ChapterNo) + 1
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Moves on after closing the current question. In HONBAN and HINT modes it advances
    ''' QuestionNoNow, the position in the session, and sets BunruiNo and QuestionNo either in
    ''' sequence or from the random list in HistoryInfo(0); skipped questions get extra passes.
    ''' RETRY mode opens the total-score form, and SKILL mode searches forward for a question that
    ''' practises SkillLevel.
    ''' </summary>
    Sub DispNext()
        On Error Resume Next

        Dim i As Short
        Dim j As Short
        Dim SetsuNo As Short
        Dim Found As Boolean

        CloseQuestion()

        Select Case HintMode
            Case HintModeList.HONBAN, HintModeList.HINT
                SkipNo = SkipNo + 1
                ' 新しい問題
                ' フラグがセットされている場合、スキップしてきた問題を見る

                If SkipCount > 0 And (QuestionNoNow + 1) >= 20 Then
                    ' Skipped questions are pending and no position is left below 20, so a new
                    ' skip pass starts: SkipCount moves into SkipTotalCount and the scan below
                    ' restarts from the beginning.
                    Call MsgBoxNotice("スキップした問題を表示します。")
                    SkipStatus = SkipStatus + 1
                    SkipTotalCount = SkipCount
                    SkipCount = 0
                    SkipNo = 0
                    QuestionNoNow = -1 '０から始まって、１を足していくため－１にする。
                ElseIf AnsNum(HistoryInfo(0).ChapterNo) = 20 Or QuestionNoNow >= 20 Then
                    'おそらく、このルーチンに入ると、不安定なイベント処理が動作していて、
                    'データのソートに失敗していると思われる・・・
                    'おそらく、終了処理
                    Call QuitApp()

                    ' Either all 20 questions are answered or the position is past the end, so the
                    ' session ends and the finish form replaces the question form.
                    frmQuestion.Hourglass_Stop()
                    frmFinish.Show()
                    frmQuestion.Close()
                    frmFinish.Activate()
                    Exit Sub

                ElseIf 20 > QuestionNoNow And RandumFlag = False Then
                    ' In sequential mode, a next question slot with no sub-question data means the
                    ' category has no more questions, so the session ends.
                    If (ShikenInfo(BunruiNo, QuestionNoNow + 1).QuestionInfo Is Nothing) Then
                        Call QuitApp()

                        frmQuestion.Hourglass_Stop()
                        frmFinish.Show()
                        frmFinish.Activate()
                        frmQuestion.Close()
                        Exit Sub
                    End If
                End If


                ' Once a skip pass has begun, only entries whose Skip is above 0 are visited. The
                ' scan looks forward from the next position. If none remain and nothing was
                ' skipped again, the session ends; otherwise another pass starts and the scan
                ' restarts at entry 0. Example: with entries 4 and 9 skipped and QuestionNoNow at
                ' 4, the next question is entry 9.
                If SkipStatus > 0 Then
                    ' フラグがセットされている場合、スキップしてきた問題を見る
                    For i = (QuestionNoNow + 1) To (CourceQuestionNum(BunruiNo) - 1) '最後の問題かどうか
                        If HistoryInfo(0).ScoreInfo(i).Skip > 0 Then
                            Exit For
                        End If
                    Next

                    If i >= CourceQuestionNum(BunruiNo) Then
                        'お膳立てしとく
                        If 0 = SkipCount Then
                            frmQuestion.Hourglass_Stop()
                            frmFinish.Show()
                            frmQuestion.Close()
                            QuitApp()
                            Exit Sub
                        Else
                            Call MsgBoxNotice("スキップした問題を表示します。")
                            SkipStatus = SkipStatus + 1
                            SkipTotalCount = SkipCount
                            SkipCount = 0
                            SkipNo = 0
                            For i = 0 To (CourceQuestionNum(BunruiNo) - 1)
                                If HistoryInfo(0).ScoreInfo(i).Skip > 0 Then
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    ' In random mode the position maps to a category and question through the
                    ' stored ChapterNumber and QuestionNumber; in sequential mode the position is
                    ' itself the question number.
                    QuestionNoNow = i
                    QuestionNo = i
                    If RandumFlag Then
                        BunruiNo = HistoryInfo(0).ScoreInfo(QuestionNoNow).ChapterNumber
                        QuestionNo = HistoryInfo(0).ScoreInfo(QuestionNoNow).QuestionNumber
                    End If
                Else
                    If RandumFlag = False Then
                        ' スキップ機能がない場合は、かんたんに インクリメントするだけですみます。
                        QuestionNo = QuestionNo + 1
                    Else
                        ' In random mode the category and question come from the list that
                        ' AssignQuestionsByRamdum stored in slot 0.
                        BunruiNo = HistoryInfo(0).ScoreInfo(QuestionNoNow + 1).ChapterNumber
                        QuestionNo = HistoryInfo(0).ScoreInfo(QuestionNoNow + 1).QuestionNumber
                    End If

                    QuestionNoNow = QuestionNoNow + 1
                End If

                Call AskQuestion()
            Case HintModeList.RETRY
                frmTotalScore.Show()
                frmTotalScore.Activate()
                frmQuestion.Close()
            Case HintModeList.SKILL
                ' Searches the entries after Position for the first one with a sub-question,
                ' within SetsumonCount, whose Skill text contains SkillLevel. InStr matches the
                ' digit anywhere, so SkillLevel 3 matches Skill "31". Position keeps the last
                ' match so that the next call continues after it. When QuestionNoNow is already at
                ' QuestionMax - 1, Found stays False and the session ends.
                If QuestionNoNow < QuestionMax - 1 Then
                    For i = Position + 1 To UBound(HistoryInfo(0).ScoreInfo)
                        With HistoryInfo(0)
                            For j = LBound(ShikenInfo(.ScoreInfo(i).ChapterNumber, .ScoreInfo(i).QuestionNumber).QuestionInfo) To UBound(ShikenInfo(.ScoreInfo(i).ChapterNumber, .ScoreInfo(i).QuestionNumber).QuestionInfo)
                                ' 説問数をオーバーしているか

                                If ShikenInfo(.ScoreInfo(i).ChapterNumber, .ScoreInfo(i).QuestionNumber).SetsumonCount - 1 >= j Then

                                    If 0 <> InStr(ShikenInfo(.ScoreInfo(i).ChapterNumber, .ScoreInfo(i).QuestionNumber).QuestionInfo(j).Skill, CStr(SkillLevel)) Then
                                        BunruiNo = .ScoreInfo(i).ChapterNumber
                                        QuestionNo = .ScoreInfo(i).QuestionNumber
                                        Position = i
                                        Found = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End With
                        If True = Found Then
                            Exit For
                        End If
                    Next
                End If

                If True = Found Then
                    QuestionNoNow = QuestionNoNow + 1
                    Call AskQuestion()
                Else
                    frmFinish.Show()
                    frmFinish.Activate()
                    frmQuestion.Close()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Fills HistoryInfo(0).ScoreInfo(0 to 19) with 20 distinct random questions while steering the
    ''' skill mix. Each pick aims at a skill whose SkillCount is still under
    ''' ExcelControl.SkillCountMin, and SkillCount tallies the skills of the sub-questions accepted
    ''' so far. Randomize reseeds the generator from the timer on every attempt.
    ''' </summary>
    Sub AssignQuestionsByRamdum()
        On Error Resume Next

        Dim i As Short
        Dim Rtn As Integer
        Dim Chapter As Integer
        Dim QuestionNo As Integer

        For i = 0 To 7
            SkillCount(i) = 0
        Next

        Dim Retry As Boolean
        Dim WantedSkill As Integer
        Dim Skill As Integer
        Dim stNext As Integer
        Dim Num As Integer

        Do
            Retry = False

            Randomize()

            Chapter = CInt(Int(5 * Rnd()) Mod 5)
            QuestionNo = CInt(Int(20 * Rnd()) Mod 20)

            ' Skills are tried starting from index Num Mod 8, so the starting skill rotates from
            ' pick to pick, and the first skill under its minimum is taken. Only when all eight
            ' have reached their minimum does the pass with i = 8 choose one at random. Example:
            ' Num = 3, index 3 at its minimum and index 4 below it gives Rtn 4 and WantedSkill 5.
            For i = 0 To 8
                If 8 = i Then
                    Rtn = CInt(Int(8 * Rnd()) Mod 8)
                Else
                    Rtn = (Num + i) Mod 8
                    If SkillCount(Rtn) < ExcelControl.SkillCountMin(Rtn) Then Exit For
                End If
            Next

            WantedSkill = Rtn + 1
            stNext = QuestionNo

            ' The question list is scanned as a ring from the random start for a sub-question
            ' whose Skill equals WantedSkill. Coming back to the start without a match sets Retry,
            ' and the whole pick is retried.
            Do While stNext < 20
                For i = 0 To ShikenInfo(Chapter, stNext).SetsumonCount - 1 '個数ループ
                    ' The whole Skill value goes through CInt before the comparison, so a Skill of
                    ' "35" is read as 35 and never matches a wanted skill of 3 or 5.
                    If CInt(ShikenInfo(Chapter, stNext).QuestionInfo(i).Skill) = WantedSkill Then
                        QuestionNo = stNext
                        GoTo ExitLoop1
                    End If
                Next i

                stNext = (stNext + 1) Mod 20

                If QuestionNo = stNext Then
                    Retry = True
                    Exit Do
                End If
            Loop

ExitLoop1:
            '新たに求められたものがすでに登録されてないか
            For i = 0 To Num - 1
                If HistoryInfo(0).ScoreInfo(i).ChapterNumber = Chapter And _
                   HistoryInfo(0).ScoreInfo(i).QuestionNumber = QuestionNo Then
                    Retry = True
                    Exit For
                ElseIf i >= Num Then
                    'エラーがらみ
                    Exit For
                End If
            Next
            If True = Retry Then '残念賞
                Continue Do
            End If

            ' The accepted question goes at position Num, and Number records that position.
            HistoryInfo(0).ScoreInfo(Num).Number = Num
            HistoryInfo(0).ScoreInfo(Num).ChapterNumber = Chapter
            HistoryInfo(0).ScoreInfo(Num).QuestionNumber = QuestionNo

            ' Each sub-question's skill is clamped into 1 to 8 and shifted to an index from 0 to 7
            ' before counting, so a Skill of 9 counts toward index 7.
            For i = 0 To ShikenInfo(Chapter, QuestionNo).SetsumonCount - 1
                Skill = ShikenInfo(Chapter, QuestionNo).QuestionInfo(i).Skill
                If Skill > 8 Then Skill = 8
                If Skill < 0 Then Skill = 1
                Skill = Skill - 1
                SkillCount(Skill) = SkillCount(Skill) + 1
            Next

            ' The outer loop ends after the 20th accepted question; rejected attempts do not
            ' advance Num.
            Num = Num + 1
            If 20 <= Num Then Exit Do
        Loop

    End Sub

    ''' <summary>
    ''' Rotates history by one slot: each slot from 1 to MAX_HISTORY takes the contents of the slot
    ''' below it, and the contents of the last slot move to slot 0. With MAX_HISTORY 10, old slot 0
    ''' becomes slot 1 and old slot 10 becomes slot 0, so the session that was current becomes the
    ''' newest past result for SaveData.
    ''' </summary>
    Sub MoveScoreInfo()

        On Error Resume Next

        Dim History As History

        History = HistoryInfo(MAX_HISTORY)

        ' Copying from the top down means no slot is overwritten before it has been copied, and
        ' the last slot was set aside first for the same reason.
        For i As Integer = MAX_HISTORY To 1 Step -1
            HistoryInfo(i) = HistoryInfo(i - 1)
        Next

        HistoryInfo(0) = History

    End Sub

    ''' <summary>
    ''' Computes the current session's overall score on a 0 to 1000 scale and a percentage for each
    ''' skill, from the 20 entries in HistoryInfo(0). TMAX adds every question's Score and every
    ''' sub-question's Point1, right or wrong. TotalScore adds the same amounts only where Correct
    ''' or the sub-question's flag is set.
    ''' </summary>
    Sub CalcScore()

        Dim i, SCount, SSCount As Short
        Dim TotalScore As Short
        Dim TMAX As Short
        Dim SMAX(8), SCOR1(8), SMAX2(8), SCOR12(8) As Integer

        On Error Resume Next

        ' 每次の総合得点の計算をします
        TotalScore = 0
        For SCount = 0 To 19 '４＊５
            With HistoryInfo(0)

                If .ScoreInfo(SCount).Correct Then
                    ' 正解の場合、問題の得点を加算
                    TotalScore = TotalScore + ShikenInfo(.ScoreInfo(SCount).ChapterNumber, .ScoreInfo(SCount).QuestionNumber).Score
                End If
            End With
            ' 得点の計算が発生するため、あらかじめ獲得できた得点を総得点から減らしておきます
            TMAX = TMAX + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).Score

            ' 正解の場合、説問ごとの得点を加算
            For SSCount = 0 To ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).SetsumonCount - 1
                If HistoryInfo(0).ScoreInfo(SCount).Setsumon(SSCount) Then
                    TotalScore = TotalScore + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Point1
                End If
                TMAX = TMAX + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Point1
            Next
        Next

        ' Example: TotalScore 150 out of TMAX 200 gives 0.75 x 1000 = 750.
        HistoryInfo(0).TotalScore = CShort((TotalScore / TMAX) * 1000)


        ' Skill percentages use their own weights. A sub-question adds Point1 to the skill named
        ' by the first character of its Skill text, and Point2 to each other skill digit it
        ' contains. Example: Skill "25", Point1 4, Point2 2, answered correctly: skill 2 gets 4 of
        ' 4 points and skill 5 gets 2 of 2.
        For SCount = 0 To 19 '４＊５

            ' 総得点の計算と同時に、技能ごとの得点を求めます

            For SSCount = LBound(ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo) To _
            UBound(ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo)

                ' 説問数をオーバーしているか
                If ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).SetsumonCount - 1 >= SSCount Then

                    ' 技能の数だけ調査
                    For i = 0 To 7

                        ' 技能指定が文字列で行われているため、その指定された技能を判定
                        ' 今回の問題に含まれる技能を取り出し、それをiでカウント
                        ' 含まれる技能ごとに1つ加算
                        If 0 <> InStr(ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Skill, CStr(i + 1)) Then
                            SMAX(i) = SMAX(i) + 1

                            ' 主な技能に設定されているか
                            If Left(ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Skill, 1) = CStr(i + 1) Then
                                SMAX2(i) = SMAX2(i) + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Point1
                                ' 正解だった場合、得点を加算する
                                If HistoryInfo(0).ScoreInfo(SCount).Setsumon(SSCount) Then
                                    SCOR1(i) = SCOR1(i) + 1
                                    SCOR12(i) = SCOR12(i) + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Point1
                                End If
                            Else
                                SMAX2(i) = SMAX2(i) + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Point2
                                ' 正解だった場合、得点を加算する
                                If HistoryInfo(0).ScoreInfo(SCount).Setsumon(SSCount) Then
                                    SCOR1(i) = SCOR1(i) + 1
                                    SCOR12(i) = SCOR12(i) + ShikenInfo(HistoryInfo(0).ScoreInfo(SCount).ChapterNumber, HistoryInfo(0).ScoreInfo(SCount).QuestionNumber).QuestionInfo(SSCount).Point2
                                End If
                            End If
                        End If

                    Next
                End If
            Next
        Next

        ' SMAX counts sub-questions per skill and only decides whether to divide. The percentage
        ' itself is weighted points earned (SCOR12) over weighted points possible (SMAX2), times
        ' 100.
        For i = 0 To 7
            ' 点数が０でないば計算
            If SMAX(i) <> 0 Then
                HistoryInfo(0).SkillPercent(i) = CSng((SCOR12(i) / SMAX2(i)) * 100)
            Else
                HistoryInfo(0).SkillPercent(i) = 0
            End If
        Next

    End Sub

End Module

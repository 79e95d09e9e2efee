' Runs one Excel automation instance for a question-by-question practice test. It checks for and
' starts Excel, copies each question workbook from SourceDir into the documents folder, opens and
' lays out that workbook, and runs the setup and teardown steps listed in ShikenInfo(BunruiNo,
' QuestionNo).QuestionInfo. MaeSyori saves Excel settings into the module's private fields before
' changing them, and AtoSyori writes those same fields back, so a restore step gives the intended
' result only if its matching save step ran earlier. CheckOfficeApp backs up the ribbon file and
' creates MyApp; ActivateQuestion and CloseQuestion wrap each question; QuitApp closes Excel and
' deletes leftover files. Nearly every method uses On Error Resume Next, so a failing step is
' skipped without a message.
Imports Microsoft.VisualBasic.Compatibility
Imports Excel = Microsoft.Office.Interop.Excel

Module ExcelControl
    '*************************************
    'プロダクト依存定数
    '*************************************
    Public MyApp As Excel.Application

    ''' <summary>
    ''' AssignCource gives each of the CourceNum courses QuestionNum questions, so CourceQuestionNum
    ''' indexes 0 to 4 are each set to 20.
    ''' </summary>
    Public Const CourceNum As Short = 5
    Public Const SkillNum As Short = 8
    Public Const QuestionNum As Short = 20
    Public Const SetsumonMax As Short = 4

    ''' <summary>
    ''' Full path of the workbook that was the only one open when CloseQuestion or AtoSyori ran. The
    ''' DelSavedFile step deletes it, and AtoSyori clears it as its last statement so the next
    ''' question starts empty.
    ''' </summary>
    Private SavedFileToBeDeleted As String
    ''' <summary>
    ''' Each field from here to BackgroundChecking holds an Excel setting captured by a MaeSyori
    ''' step and written back by the matching AtoSyori step. If the restore step runs without the
    ''' save step, Excel receives the field's initial value instead of the user's setting.
    ''' </summary>
    Private UserName As String
    Private UserInitials As String
    Private DefaultDocumentPath As String
    Private DefaultFormulaBar As Boolean
    Private DefaultStatusBar As Boolean
    Private DefaultCommentIndicator As Integer
    Private DefaultDocumentInformationPanel As Boolean
    Private DefaultCalculateBeforeSave As Boolean
    Private DefaultCalculation As Integer
    Private DefaultIteration As Boolean
    Private DefaultMaxIterations As Integer
    Private DefaultRestoreEnable As Boolean
    Private DefaultRestoreTime As Integer
    Private ErrorIndicatorColorIndex As Integer
    Private BackgroundChecking As Boolean

    ''' <summary>
    ''' Holds eight entries, the same count as SkillNum.
    ''' </summary>
    Public SkillCountMin() As Short = {2, 4, 5, 7, 7, 5, 3, 5}

    ''' <summary>
    ''' ResetAllOptions moves this file to BakOfficeUIFile before Excel starts, and
    ''' RestoreAllOptions moves it back. Both paths are built once, when the module is first used.
    ''' </summary>
    Public OfficeUIFile As String = GetFolderPath(CSIDL_LOCAL_APPDATA) & "\Microsoft\OFFICE\Excel.officeUI"
    Public BakOfficeUIFile As String = GetFolderPath(CSIDL_LOCAL_APPDATA) & "\Microsoft\OFFICE\BakExcel.officeUI"
    ''' <summary>
    ''' The RestoreDeveloperTools step reads and writes the DeveloperTools value under this key in
    ''' HKEY_CURRENT_USER.
    ''' </summary>
    Public RegOptions As String = "Software\Microsoft\Office\14.0\Excel\Options"
    Public RegSecurity As String = "Software\Microsoft\Office\14.0\Excel\Security"

    '************************
    '*セットアップ情報取得
    '************************
    Public Sub AssignAppVariable()
        ' Sets the product-specific globals in three independent steps. None of them reads
        ' another's output, and under Resume Next a failure in one does not stop the rest.
        On Error Resume Next

        AssignCource()

        SetClassName()

        SetDispString()
    End Sub

    '******************************
    '*API取得用のクラス名を設定する
    '******************************
    Public Sub SetClassName()
        On Error Resume Next

        ' FindWindow looks up the top-level Excel window by this class name in CheckOfficeApp,
        ' SetMyApplication, ForceQuit and the RmDirCloseDel step.
        ParentClassName = "XLMAIN"
        ChildClassName = "EXCELC"
        SubFormTitle = "Microsoft Excel"
    End Sub

    '******************************************
    '*Microsoft系アプリケーションか否かを判定する
    '*IN:なし
    '*OUT:True/False
    '*
    '******************************************
    Public Function CheckOfficeApp() As Boolean
        ' Returns True when the caller must stop and False when Excel is ready. The Exit Function
        ' below leaves the default False. Worked cases: the user answers No to closing a running
        ' Excel, which gives True; Version "15.0" gives True and clears MyApp.
        On Error GoTo ErrorHandler

        'Microsoft Excelが既に起動されていたら終了する
        If FindWindow(ParentClassName, vbNullString) Then
            ' On Yes, every window of the Excel class is ended and pending messages are processed,
            ' so the new instance is not joined to the old one.
            If MsgBoxYesNo("Microsoft Excelが起動されています。" & vbCrLf & "Excelを終了してもよろしいですか？") = vbYes Then
                TerminateApplication(ParentClassName, Nothing)
                System.Windows.Forms.Application.DoEvents()
            Else
                Return True
            End If
        End If

        'Excelのオプション設定要処理
        ResetAllOptions()

        ' SetMyApplication returns False only when MyApp is still Nothing after the creation
        ' attempt.
        If SetMyApplication() = False Then
            MsgBoxError("このMOS模擬テストを実行するには、Office製品がパソコンにインストールされている必要があります。")
            Return True
        End If
        ' Val reads the leading number of the version string, so "14.0" gives 14. Any other major
        ' version drops MyApp and stops the run.
        If Val(MyApp.Version) <> 14 Then
            MyApp = Nothing
            MsgBoxError(ProductNameStr & "でなければ採点できません。")
            Return True
        End If
        Exit Function

' Any runtime error in the checks above ends here. MyApp is released, the error number and text
' are shown, and True tells the caller to stop.
ErrorHandler:
        MyApp = Nothing
        MsgBoxError("申し訳ありませんが、動作環境をご確認の上、再度実行してください。" & vbCrLf & "エラー番号:" & Err.Number & " " & Err.Description & vbCrLf & "終了します。")
        Return True
    End Function

    '************************
    '*ExcelのApplication を強制終了する
    '*IN:なし
    '*OUT:なし
    '************************
    Public Sub ForceQuit()
        'Excelのアプリケーションオブジェクトを解放する
        On Error Resume Next

        ' Quits politely first. Under Resume Next this also passes when MyApp is already Nothing:
        ' the call fails and is skipped, and the window search below still ends any leftover Excel
        ' process.
        MyApp.Application.Quit()         '終了
        MyApp = Nothing             'Applicationオブジェクトの開放
        If FindWindow(ParentClassName, vbNullString) Then
            TerminateApplication(ParentClassName, Nothing)
        End If

    End Sub

    '【機能】
    'Excel アプリケーションオブジェクトを取得する
    '【引数】
    'なし
    '【戻り値】
    'Boolean         :True/False

    Public Function SetMyApplication() As Boolean
        ' The result is False only when MyApp is Nothing after New. On success it also records the
        ' window handle and marks ApplState as 1.
        On Error Resume Next
        Dim bResult As Boolean

        bResult = True

        MyApp = New Excel.Application
        If MyApp Is Nothing Then
            bResult = False
            SetMyApplication = bResult
            Exit Function
        End If

        ' gHW keeps the top-level handle; Unhook later restores the window procedure on this same
        ' handle.
        gHW = FindWindow(ParentClassName, vbNullString)

        ' Strips the minimize and maximize buttons as soon as the window exists.
        Call HideMinimizeAndMaximizeButtons()
        ApplState = 1
        SetMyApplication = bResult
    End Function

    '*******************************************************
    '*Office製品固有の各科目数を設定する
    '*******************************************************
    Public Sub AssignCource()
        On Error Resume Next
        Dim i As Integer

        ' OfficeCource is a product-specific code, per the existing comment.
        OfficeCource = 61 'Office製品ごとに設定すること
        ' CourceQuestionNum indexes 0 to CourceNum - 1 are filled, so the array must hold at least
        ' five entries.
        For i = 0 To CourceNum - 1
            CourceQuestionNum(i) = QuestionNum
        Next
    End Sub

    '********************************
    '*プロダクト依存の表示文字列を設定する
    '********************************
    Public Sub SetDispString()
        On Error Resume Next

        ProductNameStr = "Excel2010"
        ' The upper-case form of the product name, "EXCEL2010".
        ProductDirStr = ProductNameStr.ToUpper
        ' A registry path under HKEY_CURRENT_USER-style Software keys, ending with the product
        ' name.
        BaseKeyName = "Software\LORVONEX\MOS\" & ProductNameStr
    End Sub

    '************************
    '*問題ファイルを閉じる
    '*IN:なし
    '*OUT:なし
    '************************
    Public Sub CloseQuestion()
        ' Closes the current question and runs its teardown. It captures the lone workbook's path
        ' first, so AtoSyori can delete a file the user saved under another name.
        On Error Resume Next

        If MyApp.Workbooks.Count = 1 Then
            SavedFileToBeDeleted = MyApp.Workbooks(1).FullName
        End If
        ApplState = 1

        ' With no question opened yet, only the path capture and the state change happen; no
        ' workbooks are closed and AtoSyori does not run.
        If Len(PreviousFileName) = 0 Then Exit Sub

        'ドキュメントを閉じる
        CloseAllWorkbooks()

        ' Deletes the working copy and its "~$" owner file. SetAttr clears read-only first,
        ' because Kill cannot delete a read-only file. If the owner file is absent, the error is
        ' skipped.
        If FileExist(GetFolderPath(5) + "\" + PreviousFileName) Then
            SetAttr(GetFolderPath(5) + "\" + PreviousFileName, vbNormal)
            Kill(GetFolderPath(5) + "\" + PreviousFileName)
            SetAttr(GetFolderPath(5) + "\~$" + PreviousFileName, vbNormal)
            Kill(GetFolderPath(5) + "\~$" + PreviousFileName)
        End If

        ' Hides Excel only when nothing is left open, so a workbook that failed to close stays
        ' visible.
        If MyApp.Application.Workbooks.Count = 0 Then
            MyApp.Application.Visible = False
        End If

        'アフター処理を実行
        AtoSyori()

        TerminateApplication("wndclass_desked_gsk", Nothing)
    End Sub

    '************************
    '*製品を終了する
    '*IN:なし
    '*OUT:なし
    '************************
    Public Sub QuitApp()
        ' Quit is called only when every workbook closed, so one that refuses to close keeps Excel
        ' running. MyApp is released either way, and leftover files are then removed.
        On Error Resume Next

        CloseAllWorkbooks()

        If MyApp.Application.Workbooks.Count = 0 Then
            MyApp.Application.Quit()
        End If

        'Excelのアプリケーションオブジェクトを解放する
        MyApp = Nothing

        '不要なファイルの削除
        DeleteExtraFiles()
    End Sub

    '*****************************
    '*不要なファイルの削除
    '*IN:なし
    '*OUT:なし
    '*****************************
    Private Sub DeleteExtraFiles()
        ' Removes leftovers in two ways: fixed wildcard names and a folder in the documents
        ' folder, then files in four folders whose timestamps fall after ProgramStartTime.
        On Error Resume Next
        Dim paths() As String
        Dim fullnames() As String
        Dim FullTargetNames2() As String
        Dim path As String
        Dim target As String
        Dim targets() As String
        Dim FullTargetName As String
        Dim fn As String
        Dim delNum As Short
        Dim dirNum As Short
        Dim maxDelNum As Short
        Dim targetName As String
        Dim targetNames() As String
        Dim fs As Date


        ' Each name is turned into a full wildcard path in the documents folder; Kill accepts
        ' wildcards, so every match is deleted.
        targetNames = New String() {"e0?-*.xls?", "ex0?-*.xls?", "\~$e*.*", "mostemp*.*"}
        For Each targetName In targetNames
            targetName = GetFolderPath(5) & "\" & targetName
            If FileExist(targetName) Then
                SetAttr(targetName, vbNormal)
                Kill(targetName)
            End If
        Next

        'ドキュメントフォルダに「mostemp」フォルダがあれば、削除する
        targets = {"mostemp"}
        For Each target In targets
            target = GetFolderPath(5) & "\" & target
            If FileExist(target) Then
                SetAttr(target, vbNormal)
                WaitSecond(1)
                RmDir(target)
            End If
        Next

        'プログラム開始後に作成されたファイルを削除する
        paths = {GetFolderPath(5), _
                      GetFolderPath(26) & "\Microsoft\Templates", _
                         GetFolderPath(26) & "\Microsoft\Templates\charts", _
                         GetFolderPath(5) & "\My Data Sources" _
                    }
        ' These patterns apply only to the documents folder. The other three folders are searched
        ' with "*.*".
        fullnames = {"*.xls", "*.xlsx", "*.xlsm", "*.xml"}

        delNum = 0
        dirNum = 0
        maxDelNum = 0
        ' delNum resets per folder, not per pattern. In the documents folder the cap is 3, checked
        ' after each delete. Example: 5 new .xls and 2 new .xlsx files; "*.xls" deletes 3 and
        ' stops, then "*.xlsx" deletes 1 (delNum 4) and stops. Each other folder deletes up to 10
        ' files in a single "*.*" pass.
        For Each path In paths
            delNum = 0
            For Each FullTargetName In fullnames
                If GetFolderPath(5) = path Then
                    FullTargetNames2 = System.IO.Directory.GetFiles(path, FullTargetName, System.IO.SearchOption.TopDirectoryOnly)
                    dirNum = 3
                    maxDelNum = fullnames.Length
                Else
                    FullTargetNames2 = System.IO.Directory.GetFiles(path, "*.*", System.IO.SearchOption.TopDirectoryOnly)
                    dirNum = 10
                    maxDelNum = 1
                End If
                For Each fn In FullTargetNames2
                    ' FileDateTime gives the last-write time, so an older file touched after start
                    ' also qualifies.
                    fs = FileSystem.FileDateTime(fn)
                    'プログラム開始時刻以前のファイルは削除しない
                    If DateDiff(DateInterval.Second, fs, ProgramStartTime) >= 0 Then GoTo NextLoop
                    ' Skips any file stamped at or after the current second. Only files strictly
                    ' between the two times are deleted; for example, start at 0 s, file at 312 s
                    ' and now at 360 s gives a deletion.
                    If DateDiff(DateInterval.Second, fs, DateTime.Now) <= 0 Then GoTo NextLoop
                    Kill(fn)
                    delNum = delNum + 1
                    'dirNumの数になれば、このフォルダでの削除作業を終える
                    If delNum >= dirNum Then Exit For
' The label sits just before Next, so GoTo NextLoop moves on to the next file.
NextLoop:
                Next
                ' For folders other than documents, the pattern loop stops after its first pass,
                ' because "*.*" already covers every file.
                If maxDelNum = 1 Then Exit For
            Next
        Next


    End Sub

    '************************
    '*問題を起動する
    '*IN:なし
    '*OUT:なし
    '************************
    Public Sub ActivateQuestion()
        ' Opens the current question. It closes and deletes the previous working copy, runs
        ' MaeSyori, copies and opens the new workbook, lays out the window above frmQuestion, and
        ' sets ApplState to 2.
        On Error Resume Next

        If IsDBNull(MyApp.Application._Default) Or MyApp.Application Is Nothing Then
            SetMyApplication()
        End If

        ' Closes the previous question's workbook by name without saving, so the delete below is
        ' not blocked by an open file.
        If Len(PreviousFileName) > 0 And MyApp.Workbooks.Count > 0 Then
            MyApp.Workbooks(PreviousFileName).Close(False)
        End If

        If FileExist(GetFolderPath(5) + "\" + PreviousFileName) Then
            SetAttr(GetFolderPath(5) + "\" + PreviousFileName, vbNormal)
            Kill(GetFolderPath(5) + "\" + PreviousFileName)
        End If

        'マエ処理
        MaeSyori()
        'ファイルを開く

        QuestionFileName = ShikenInfo(BunruiNo, QuestionNo).QuestionFile
        '変換の有無に関わらず実行
        PreviousFileName = QuestionFileName

        If QuestionFileName <> "" Then

            'ファイルが存在するなら、ドキュメントフォルダにコピーする
            If FileExist(SourceDir + QuestionFileName) Then
                'とりあえずコピー
                FileCopy(SourceDir & QuestionFileName, GetFolderPath(5) + "\" + QuestionFileName)
                SetAttr(GetFolderPath(5) + "\" + QuestionFileName, vbNormal)
            End If

            ' Opens the documents-folder copy. If the source was missing but an older copy exists
            ' there, that copy opens instead.
            MyApp.Workbooks.Open(GetFolderPath(5) + "\" + QuestionFileName _
                , , , , , , , , , , , , )
        End If


        'オープンに失敗したとき
        If Err.Number <> 0 Then
            Err.Clear()
        End If

        ' Excel stays hidden while it is moved and sized, then shown at the end.
        MyApp.Application.Visible = False
        MyApp.Application.WindowState = Excel.XlWindowState.xlNormal
        MyApp.Application.Top = WorkRect.Top
        MyApp.Application.Left = WorkRect.Left
        MyApp.Application.Width = WorkRect.Right - WorkRect.Left
        ' Excel measures in points. PixelsToTwipsY then /20 turns frmQuestion's pixel height into
        ' points. Example: Bottom 800, Top 0 and a 150-pixel form at 15 twips per pixel give
        ' 2250/20 = 112.5, so the height is 800 - 112.5 - 0 + 2 = 689.5.
        MyApp.Application.Height = WorkRect.Bottom - VB6.PixelsToTwipsY(frmQuestion.Height) / 20 - MyApp.Application.Top + 2
        ' The recorded start rectangle is clamped to zero on both axes, so an off-screen negative
        ' position is stored as 0.
        StartRect_X = MyApp.Application.Left
        If StartRect_X < 0 Then StartRect_X = 0
        StartRect_Y = MyApp.Application.Top
        If StartRect_Y < 0 Then StartRect_Y = 0
        StartRect_Width = MyApp.Application.Width
        StartRect_Height = MyApp.Application.Height
        HideMinimizeAndMaximizeButtons()
        MyApp.Application.Visible = True
        ' Finds the workbook window by its caption, which has to match QuestionFileName for these
        ' lines to act.
        MyApp.Windows(QuestionFileName).Visible = True
        MyApp.Windows(QuestionFileName).WindowState = Excel.XlWindowState.xlMaximized
        MyApp.Worksheets(MyApp.ActiveSheet.Index).Activate()
        MyApp.Worksheets(MyApp.ActiveSheet.Index).Visible = True

        '回答部分の前処理をする
        basAnswerMaeSyori()

        '   ウィンドウの更新を許可します
        MyApp.ScreenUpdating = True

        ' Brings Excel above other windows only when it reports a real window handle.
        If (MyApp.Hwnd <> 0) Then
            BringWindowToTop(MyApp.Hwnd)
        End If

        ApplState = 2
    End Sub

    '************************************
    '*マエ処理を実行する
    '*IN:なし
    '*OUT:なし
    '************************************
    Public Sub MaeSyori()
        ' Runs each setup row of the current question in order. The row's BeforeQuestion code
        ' picks the action, and BeforePara1 to BeforePara6 supply its arguments.
        On Error Resume Next

        Dim itr As Short
        Dim tmp As String

        'マエ処理用データ行のループ
        For itr = LBound(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo) To UBound(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo)
            'マエ処理種類判定
            On Error Resume Next
            Select Case ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforeQuestion
                Case BeforeQuestion.CloseCommandBars 'コマンドバー非表示
                    CloseCommandBar(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1)
                    ' The second bar is closed only when its name is longer than 3 characters.
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2.Length > 3 Then CloseCommandBar(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                Case BeforeQuestion.CopyFile 'ファイル置換 BeforePara1:元ファイル名 BeforePara2:先ファイル名
                    FileCopy(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                Case BeforeQuestion.CopySourceFilesToMyPictDir 'マスタファイル＆データファイルコピー（ピクチャフォルダにコピー）BeforePara1:フォルダ名 BeforePara2:マスタファイル BeforePara3:データファイル BeforePara4:テキストファイル
                    ' No separator is added between the folder path and BeforePara1, so
                    ' BeforePara1 must begin with "\". Example: "\data" gives "<folder>\data\"; an
                    ' empty name leaves the trailing "\" on the folder root.
                    Dim NewFolder As String = GetFolderPath(39) & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1 & "\"
                    ' The subfolder is created only when named. Otherwise the files are copied
                    ' straight into the folder root.
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1 <> "" Then MkDir(NewFolder)
                    ' The master file is always copied; BeforePara3 to BeforePara6 are copied only
                    ' when the field is not Nothing, each under its own name.
                    FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3)
                    End If
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara4 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara4, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara4)
                    End If
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara5 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara5, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara5)
                    End If
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara6 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara6, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara6)
                    End If
                Case BeforeQuestion.CopySourceFilesToMyDocDir 'マスタファイル＆データファイルコピー（ドキュメントフォルダにコピー）BeforePara1:フォルダ名 BeforePara2:マスタファイル BeforePara3:データファイル BeforePara4:テキストファイル
                    ' Same steps as the previous case, but the target is the documents folder.
                    Dim NewFolder As String = GetFolderPath(5) & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1 & "\"
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1 <> "" Then MkDir(NewFolder)
                    FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3)
                    End If
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara4 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara4, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara4)
                    End If
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara5 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara5, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara5)
                    End If
                    If Not ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara6 Is Nothing Then
                        FileCopy(SourceDir & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara6, NewFolder & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara6)
                    End If
                ' The copy is opened as an extra workbook before the question workbook, so it
                ' becomes Windows(1) for any WindowMax row that follows.
                Case BeforeQuestion.CopyOpenFile 'ファイルコピー＆開く BeforePara1:元ファイル名（フルパス） BeforePara2:先ファイル名（フルパス）
                    FileCopy(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                    'ドキュメントを開く
                    MyApp.Workbooks.Open(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2 _
                        , , , , , , , , , , , , )

                Case BeforeQuestion.CopyOpenWordFile 'ファイルコピー BeforePara1:元ファイル名（フルパス） BeforePara2:先ファイル名（フルパス）
                    FileCopy(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                    ActivateDocument(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                ' Literal code 104: the target folder is created if missing, then the file is
                ' copied as BeforePara2\BeforePara3.
                Case 104 'ファイルコピー（フォルダ指定あり） BeforePara1:元ファイル名（フルパス） BeforePara2:コピー先フォルダ名 BeforePara3:コピー先ファイル名
                    If Not FileExist(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2) Then MkDir(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2)
                    FileCopy(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2 & "\" & ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3)
                Case BeforeQuestion.DelExstraFiles '不要なファイルを削除する
                    DeleteExtraFiles()
                ' The folder is left in place for a teardown step to remove.
                Case BeforeQuestion.MakeDir '一時的にフォルダ作成（削除は終了処理で行うこと）
                    MkDir(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1)
                Case BeforeQuestion.MakeDirCopyFile '一時的にフォルダを作成しファイルをコピー（削除は終了処理で）
                    MkDir(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1)
                    FileCopy(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara2, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara3)
                ' Literal code 113 moves straight to the next row with no action.
                Case 113 '画像変換しない
                    Continue For
                ' AtoSyori calls ChangeDefaultBrowser(1) in the ChangeBrowser, CloseBrowser and
                ' CloseDelTerminate steps.
                Case BeforeQuestion.ChangeBrowser 'デフォルトブラウザ変更
                    ChangeDefaultBrowser(0)
                Case BeforeQuestion.WindowMax '問題ドキュメントを開いたときは最大化にする
                    MyApp.Windows(1).WindowState = Excel.XlWindowState.xlMaximized
                Case BeforeQuestion.SaveUserNameInitials 'ユーザー名の退避
                    ' Saved for RestoreUserNameInitials. UserInitials and DefaultFilePath below
                    ' are read through a late-bound Object.
                    UserName = MyApp.Application.UserName
                    UserInitials = CObj(MyApp.Application).UserInitials
                Case BeforeQuestion.SaveDocumentsPath '既定のフォルダを退避
                    DefaultDocumentPath = CObj(MyApp).Options.DefaultFilePath(0)
                    ' The folder named in BeforePara1 is created here and removed by RmDir in
                    ' RestoreDocumentsPath.
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1.Length > 0 Then MkDir(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1)
                Case BeforeQuestion.DisplayFormulaBar '数式バーを常に表示する
                    ' Each display setting is saved before being forced, so its Restore step in
                    ' AtoSyori puts back the user's value.
                    DefaultFormulaBar = MyApp.DisplayFormulaBar
                    MyApp.DisplayFormulaBar = True
                Case BeforeQuestion.HideStatusBar 'テストコード：ステータスバー
                    DefaultStatusBar = MyApp.DisplayStatusBar
                    MyApp.DisplayStatusBar = False
                Case BeforeQuestion.ShowStatusBar 'テストコード：ステータスバー
                    DefaultStatusBar = MyApp.DisplayStatusBar
                    MyApp.DisplayStatusBar = True
                Case BeforeQuestion.DisplayCommentIndicatorOnly 'テストコード：コメント（コメントのインジケータを表示する）
                    DefaultCommentIndicator = MyApp.DisplayCommentIndicator
                    MyApp.DisplayCommentIndicator = Excel.XlCommentDisplayMode.xlCommentIndicatorOnly
                Case BeforeQuestion.HideDocumentInformationPanel 'テストコード：文書プロパティパネル
                    DefaultDocumentInformationPanel = MyApp.DisplayDocumentInformationPanel
                    MyApp.DisplayDocumentInformationPanel = False
                Case BeforeQuestion.CheckPDFAddIn 'テストコード：PDF保存機能の確認
                    tmp = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles) & "\Common Files\Microsoft Shared\OFFICE14\"
                    ' When the check fails, the BeforePara1 text is shown as an information
                    ' message; setup continues either way.
                    If (System.IO.File.Exists(tmp & "EXP_PDF.DLL") = True And System.IO.File.Exists(tmp & "EXP_PDF.DLL") = True) = False Then
                        System.Windows.Forms.MessageBox.Show(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                Case BeforeQuestion.CheckCertificate 'テストコード：デジタル証明書
                    ' A temporary workbook is added so the signatures pane can be switched off,
                    ' then closed again.
                    MyApp.Workbooks.Add()
                    MyApp.Workbooks(1).Signatures.ShowSignaturesPane = False
                    MyApp.Workbooks.Close()
                    ' The single-argument constructor opens the current user's personal
                    ' certificate store. An empty store shows the BeforePara1 text.
                    Dim CertStore As New System.Security.Cryptography.X509Certificates.X509Store(System.Security.Cryptography.X509Certificates.StoreLocation.CurrentUser)
                    CertStore.Open(System.Security.Cryptography.X509Certificates.OpenFlags.ReadOnly)
                    If CertStore.Certificates.Count = 0 Then
                        System.Windows.Forms.MessageBox.Show(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).BeforePara1, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    CertStore.Close()
                Case BeforeQuestion.SaveAutoRecover '作業中のドキュメントは自動保存しない
                    ' Saved for RestoreAutoRecover; AutoRecover is disabled and its interval set
                    ' to 10 minutes while the question runs.
                    DefaultRestoreEnable = MyApp.AutoRecover.Enabled
                    DefaultRestoreTime = MyApp.AutoRecover.Time
                    MyApp.AutoRecover.Enabled = False
                    MyApp.AutoRecover.Time = 10
                Case BeforeQuestion.SaveOfficeUIFile 'UIファイルを消す
                    ' The ribbon file is removed for this question; the RestoreOfficeUIFile step
                    ' deletes any new one and force-quits Excel.
                    Kill(OfficeUIFile)
                Case BeforeQuestion.SetCalculationAutomation '再計算の設定を自動にする（以下アフター処理）
                    ' Saves calculation mode, calculate-before-save and iteration for
                    ' RestoreCalculation, which writes all three back.
                    DefaultCalculation = MyApp.Calculation
                    DefaultCalculateBeforeSave = MyApp.CalculateBeforeSave
                    MyApp.Calculation = Excel.XlCalculation.xlCalculationAutomatic
                    MyApp.CalculateBeforeSave = True
                    DefaultIteration = MyApp.Iteration
                    MyApp.Iteration = False
                Case BeforeQuestion.SaveCalculationAutomation '再計算の設定を変えずにそのまま退避（以下アフター処理）
                    ' Saves the calculation settings without changing them, so a later restore
                    ' step has values to write back.
                    DefaultCalculation = MyApp.Calculation
                    DefaultCalculateBeforeSave = MyApp.CalculateBeforeSave
                Case BeforeQuestion.ResetCalculationAutomation '再計算を手動にする（以下アフター処理）
                    DefaultCalculation = MyApp.Calculation
                    DefaultCalculateBeforeSave = MyApp.CalculateBeforeSave
                    MyApp.Calculation = Excel.XlCalculation.xlCalculationManual

                Case BeforeQuestion.ResetIteration '反復計算をオフにする（以下アフター処理）
                    ' Saves iteration and its maximum for RestoreIteration, then switches
                    ' iteration off with a maximum of 100.
                    DefaultIteration = MyApp.Iteration
                    DefaultMaxIterations = MyApp.MaxIterations
                    MyApp.Iteration = False
                    MyApp.MaxIterations = 100
                Case BeforeQuestion.ResetErrorIndicatorColorIndex  'エラー チェックでのエラー表示色の変更を回避する
                    ' Each error-checking option is saved here and written back by its own Restore
                    ' step.
                    ErrorIndicatorColorIndex = MyApp.ErrorCheckingOptions.IndicatorColorIndex
                    MyApp.ErrorCheckingOptions.IndicatorColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
                Case BeforeQuestion.ResetBackgroundChecking 'エラー チェックが行われないようにする
                    BackgroundChecking = MyApp.ErrorCheckingOptions.BackgroundChecking
                    MyApp.ErrorCheckingOptions.BackgroundChecking = False
                Case Else
            End Select

        Next

        'ユーザー操作データが存在すれば実行する
        EveUserOperation()

    End Sub

    '*********************************************************
    '*Excelのユーザー設定ファイルを退避する
    '*IN:なし
    '*OUT:なし
    '*********************************************************
    Public Sub ResetAllOptions()
        ' Deletes any old backup first, then moves the ribbon file aside, so at most one backup
        ' exists. If no ribbon file exists, the old backup is still deleted and RestoreAllOptions
        ' later finds none.
        On Error Resume Next

        If FileExist(BakOfficeUIFile) Then Kill(BakOfficeUIFile)
        If FileExist(OfficeUIFile) Then
            FileCopy(OfficeUIFile, BakOfficeUIFile)
            Kill(OfficeUIFile)
        End If
    End Sub

    '*********************************************************
    '*Excelのユーザー設定ファイルを元に戻す
    '*IN:なし
    '*OUT:なし
    '*********************************************************
    Public Sub RestoreAllOptions()
        On Error Resume Next

        ' With no backup, a ribbon file created during the session is deleted after Excel is
        ' force-quit, so the user ends without one. With a backup, it is copied back over the
        ' current file and removed, and Excel is not quit.
        If Not FileExist(BakOfficeUIFile) Then
            If FileExist(OfficeUIFile) Then
                ForceQuit()
                Kill(OfficeUIFile)
            End If
        Else
            FileCopy(BakOfficeUIFile, OfficeUIFile)
            Kill(BakOfficeUIFile)
        End If
    End Sub

    '*********************************************************
    '*プロダクトごとに行うユーザ操作処理
    '*********************************

    Public Sub EveUserOperation()
        On Error Resume Next

        ' Closes task panes by name; CloseCommandBar's errors are skipped here.
        CloseCommandBar("Task Pane")
        CloseCommandBar("Research")
        CloseCommandBar("Office Clipboard")
        CloseCommandBar("Styles")
        CloseCommandBar("Clip Art")
        CloseCommandBar("Property Editor")
        CloseCommandBar("XML Source")
        My.Computer.Clipboard.Clear()
        ' Also empties the clipboard and closes any window of this dialog class.
        CloseWindowByClassName("bosa_sdm_XL9")
    End Sub

    '************************************
    '*モーダルダイアログを閉じる
    '*採点する都度呼ばれる
    '*IN:なし
    '*OUT:なし
    '*********************************
    Public Sub EveCheckQuestion()
        ' Closes open modal dialogs each time the program grades.
        Call CloseModalDialogs()
    End Sub

    '************************************
    '*アト処理を実行する
    '*IN:なし
    '*OUT:なし
    '************************************
    Public Sub AtoSyori()
        ' Runs teardown in two passes over the same rows. The first pass ends named applications
        ' while workbooks are still open. Then every workbook is closed, and the second pass runs
        ' all other AfterQuestion codes. SavedFileToBeDeleted is cleared at the end.
        On Error Resume Next

        Dim itr As Short
        Dim tmp As String
        Dim HWnd As Integer
        ' A 516-character buffer for GetWindowText; the title is the text before the first Chr(0).
        Dim buf As New VB6.FixedLengthString(516)
        Dim ac As Integer
        Dim pn As String
        Dim regValue As Object
        Dim ox As Object
        Dim currentDeveloperTools As Integer
        Dim tmp2 As String

        'アト処理用データ行のループ

        regValue = ""
        tmp2 = ""
        If Not IsNothing(MyApp.ActiveWorkbook.FullName) Then
            tmp2 = MyApp.ActiveWorkbook.FullName
        End If

        ' Dialogs are closed first, so the workbook Close calls are not blocked by a modal window.
        CloseModalDialogs()

        ' The path is captured here only when CloseQuestion has not already set it.
        If MyApp.Workbooks.Count = 1 And SavedFileToBeDeleted = "" Then
            SavedFileToBeDeleted = MyApp.Workbooks(1).FullName
        End If

        For itr = LBound(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo) To UBound(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo)
            On Error Resume Next
            ' Only TerminateApplicationBeforeClose acts in this pass; every other code waits for
            ' the second pass.
            Select Case ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterQuestion
                Case AfterQuestion.TerminateApplicationBeforeClose 'ブックを閉じる前に指定のウィンドウを終了する
                    TerminateApplication(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1, Nothing)
                    System.Windows.Forms.Application.DoEvents()
            End Select
        Next

        ' The workbooks close between the two passes, so second-pass file deletions do not meet
        ' Excel's locks.
        CloseAllWorkbooks()
        CloseCommandBar("Task Pane")
        CloseWindowByClassName("bosa_sdm_XL9")

        For itr = LBound(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo) To UBound(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo)
            'アト処理種類判定
            On Error Resume Next
            Select Case ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterQuestion
                Case AfterQuestion.CopyFile 'ファイル置換
                    FileCopy(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1, ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                Case AfterQuestion.DelFile '終了時にファイルを削除
                    ' DeleteAllHtmls removes the whole HTML family when the path ends in .htm or
                    ' .html; otherwise the single file is killed. AfterPara2 and AfterPara3 are
                    ' then deleted when set.
                    tmp = ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1
                    If Not DeleteAllHtmls(tmp) Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1)
                    End If
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2 IsNot Nothing Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                    End If
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3 IsNot Nothing Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3)
                    End If
                Case AfterQuestion.CloseCommandBars 'アドイン非表示
                    CloseCommandBar(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1)
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2.Length > 3 Then CloseCommandBar(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                Case AfterQuestion.CloseFile 'ブックをすべて閉じる
                    CloseAllWorkbooks()
                Case AfterQuestion.CloseDelFile 'ブックをすべて閉じてファイルを削除する
                    CloseAllWorkbooks()
                    tmp = ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2
                    If Not DeleteAllHtmls(tmp) Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                    End If
                    ' AfterPara1 is a file count. "1" deletes only AfterPara2, "2" also deletes
                    ' AfterPara3, and "3" also deletes AfterPara4, each only when that name is
                    ' non-empty.
                    If CInt(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1) >= 2 And Len(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3) > 0 Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3)
                    End If
                    If CInt(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1) >= 3 And Len(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara4) > 0 Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara4)
                    End If
                Case AfterQuestion.CloseDelPdfXps 'アクロバットとブラウザを閉じ、ファイル開放後にkill
                    ' Windows of these three classes are closed, then after a one-second wait the
                    ' workbooks close, so the file is released before Kill.
                    CloseWindowByClassName("AcrobatSDIWindow")
                    CloseWindowByClassName("MUSHYBAR")
                    CloseWindowByClassName("IEFrame")
                    WaitSecond(1)
                    CloseAllWorkbooks()
                    Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1)

                Case AfterQuestion.CloseDelWordFile 'Wordの終了とファイル削除
                    QuitAppWord()
                    Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                Case AfterQuestion.CloseBrowser 'ブラウザにフォーカス,ブラウザを閉じる
                    ' Only the first window FindWindow returns for this class is checked. It is
                    ' closed when its title contains AfterPara1, ignoring case.
                    HWnd = FindWindow("IEFrame", vbNullString)
                    If HWnd Then
                        ac = GetWindowText(HWnd, buf.Value, Len(buf.Value))
                        pn = Left(buf.Value, InStr(buf.Value, Chr(0)) - 1)
                        If InStr(LCase(pn), LCase(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1)) > 0 Then
                            PostMessage(HWnd, WM_CLOSE, 0, 0)
                        End If
                    End If
                    ' The default browser is restored whether or not a window was closed.
                    ChangeDefaultBrowser(1)
                Case AfterQuestion.CloseOutlook 'Outlookを閉じる
                    ' GetObject with no path attaches to a running instance. If none is running it
                    ' raises an error, and this step is skipped.
                    ox = GetObject(, "Outlook.Application")
                    If Not ox Is Nothing Then
                        ox.Application.Quit()            '終了
                    End If
                Case AfterQuestion.DelSavedFile '一時保存していたファイル削除
                    ' Deletion happens only when the stored path is longer than 10 characters.
                    If SavedFileToBeDeleted.Length > 10 Then Kill(SavedFileToBeDeleted)
                Case AfterQuestion.DelExstraFiles '不要なファイルを削除する
                    DeleteExtraFiles()
                Case AfterQuestion.RemoveDir 'フォルダ削除
                    ' This step takes the folder name from AfterPara3, not AfterPara1.
                    RmDir(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3)
                Case AfterQuestion.RmDirCloseDel '.htmファイル削除と開放後にkill
                    CloseAllWorkbooks()
                    tmp = ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2
                    If Not DeleteAllHtmls(tmp) Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                    End If
                    ' Excel is fully quit and any leftover window ended, then a fresh instance is
                    ' created before removing the folder. SetMyApplication also resets gHW and
                    ' ApplState to 1.
                    MyApp.Application.Quit()
                    MyApp = Nothing
                    HWnd = FindWindow(ParentClassName, vbNullString)
                    If HWnd Then
                        TerminateApplication(ParentClassName, Nothing)
                    End If
                    SetMyApplication()
                    Dir(GetFolderPath(5), FileAttribute.Directory)
                    RemoveFolder(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3, 0)
                ' Literal code 120 takes no action.
                Case 120 '段組み回答を表示（現在実行せず）
                Case AfterQuestion.ChangeBrowser 'デフォルトブラウザを元に戻す
                    ChangeDefaultBrowser(1)
                Case AfterQuestion.CloseDelTerminate '.htmファイル削除と開放後にkill,ブラウザにフォーカス,ブラウザを閉じる
                    CloseAllWorkbooks()
                    tmp = ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2
                    If Not DeleteAllHtmls(tmp) Then
                        Kill(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara2)
                    End If
                    ' Same title check as CloseBrowser, but the matched text comes from
                    ' AfterPara3.
                    HWnd = FindWindow("IEFrame", vbNullString)
                    If HWnd Then
                        ac = GetWindowText(HWnd, buf.Value, Len(buf.Value))
                        pn = Left(buf.Value, InStr(buf.Value, Chr(0)) - 1)
                        If InStr(LCase(pn), LCase(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara3)) > 0 Then
                            PostMessage(HWnd, WM_CLOSE, 0, 0)
                        End If
                    End If
                    ChangeDefaultBrowser(1)
                Case AfterQuestion.CloseResearch '作業ウィンドウを閉じる
                    MyApp.CommandBars("Task Pane").Visible = False

                Case AfterQuestion.RestartApp 'Microsoft Office ユーザー設定ファイルを変更しているときはExcelを終了する
                    ' MyApp is Nothing after this, so any later row in this pass that uses MyApp
                    ' raises an error that Resume Next skips.
                    ForceQuit()

                Case AfterQuestion.RestoreUserNameInitials 'ユーザー名の復元
                    MyApp.Application.UserName = UserName
                    CObj(MyApp.Application).UserInitials = UserInitials
                Case AfterQuestion.RestoreDocumentsPath '既定のフォルダを復元
                    ' Removes the folder created by SaveDocumentsPath, when one was named.
                    CObj(MyApp).Options.DefaultFilePath(0) = DefaultDocumentPath
                    If ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1.Length > 0 Then RmDir(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1)
                Case AfterQuestion.RestoreFormulaBar '数式バーの設定を復元
                    MyApp.DisplayFormulaBar = DefaultFormulaBar
                Case AfterQuestion.RestoreStatusBar 'テストコード：ステータスバー
                    MyApp.DisplayStatusBar = DefaultStatusBar
                Case AfterQuestion.RestoreCommentIndicator 'テストコード：コメント
                    MyApp.DisplayCommentIndicator = DefaultCommentIndicator
                Case AfterQuestion.RestoreDocumentInformationPanel 'テストコード：文書プロパティパネル
                    MyApp.DisplayDocumentInformationPanel = DefaultDocumentInformationPanel
                Case AfterQuestion.CloseSignaturesPane 'テストコード：署名ウィンドウ
                    MyApp.Workbooks.Add()
                    MyApp.Workbooks(1).Signatures.ShowSignaturesPane = False
                    MyApp.Workbooks.Close()
                Case AfterQuestion.RestoreAutoRecover '作業中のドキュメントを自動保存するかについて戻す
                    MyApp.AutoRecover.Enabled = DefaultRestoreEnable
                    MyApp.AutoRecover.Time = DefaultRestoreTime
                Case AfterQuestion.RestoreOfficeUIFile 'UIファイルを元に戻す
                    ' A ribbon file present now was written during the question, so it is deleted
                    ' and Excel force-quit, with a 3-second wait for the process to exit.
                    If FileExist(OfficeUIFile) Then
                        Kill(OfficeUIFile)
                        ForceQuit()
                        WaitSecond(3)
                    End If
                Case AfterQuestion.RestoreDeveloperTools '開発タブを非表示に戻す
                    ' -1 stays when the read fails or is not numeric, which also triggers the
                    ' reset. Example: a stored 1 writes 0 and quits Excel; a stored 0 does
                    ' nothing.
                    currentDeveloperTools = -1
                    If REG_ERROR_SUCCESS = RegOpenQueryValue(HKEY_CURRENT_USER, RegOptions, "DeveloperTools", regValue) Then
                        If IsNumeric(regValue) Then currentDeveloperTools = regValue
                    End If
                    If 0 <> currentDeveloperTools Then
                        RegOpenSetValue(HKEY_CURRENT_USER, RegOptions, "DeveloperTools", REG_DWORD, 0)
                        ForceQuit()
                        WaitSecond(2)
                    End If
                Case AfterQuestion.RestoreCalculation '再計算の設定を復元する
                    MyApp.Calculation = DefaultCalculation
                    MyApp.CalculateBeforeSave = DefaultCalculateBeforeSave
                    MyApp.Iteration = DefaultIteration
                Case AfterQuestion.RestoreIteration '反復計算の設定を復元
                    MyApp.Iteration = DefaultIteration
                    MyApp.MaxIterations = DefaultMaxIterations
                Case AfterQuestion.RestoreErrorIndicatorColorIndex 'エラー チェックでのエラー表示色を復元する
                    MyApp.ErrorCheckingOptions.IndicatorColorIndex = ErrorIndicatorColorIndex
                Case AfterQuestion.RestoreBackgroundChecking  'エラー チェックの設定を復元する
                    MyApp.ErrorCheckingOptions.BackgroundChecking = BackgroundChecking
                Case AfterQuestion.TerminateApplication 'Excel2010起動時の最適化に関するアラートメッセージが表示された場合、終了させる
                    ' Ends windows of the class named in AfterPara1 and then processes pending
                    ' messages.
                    TerminateApplication(ShikenInfo(BunruiNo, QuestionNo).QuestionInfo(itr).AfterPara1, Nothing)
                    System.Windows.Forms.Application.DoEvents()
                Case Else
            End Select

        Next
        SavedFileToBeDeleted = ""
    End Sub

    Private Sub AltH()
    End Sub

    '************************************
    '*HTML関連ファイルを一括削除する
    '************************************
    Private Function DeleteAllHtmls(ByRef FileName As String) As Boolean
        On Error Resume Next

        ' False tells the DelFile, CloseDelFile, RmDirCloseDel and CloseDelTerminate steps to Kill
        ' the path themselves.
        DeleteAllHtmls = False

        ' Only names ending in .htm or .html return True. Then all four extensions sharing the
        ' stem are deleted, along with the folder built from it. For example, "C:\x\page.htm"
        ' gives the stem "C:\x\page." and deletes page.htm, page.html, page.mht, page.mhtml and the
        ' folder page_files.
        If LCase(Mid(FileName, InStrRev(FileName, "."))) = ".htm" Or LCase(Mid(FileName, InStrRev(FileName, "."))) = ".html" Then
            DeleteAllHtmls = True
            Dim tmp As String = Left(FileName, InStrRev(FileName, "."))
            Kill(tmp & "htm")
            Kill(tmp & "html")
            Kill(tmp & "mht")
            Kill(tmp & "mhtml")
            RemoveFolder(Left(tmp, Len(tmp) - 1) & "_files", 0)
        End If
    End Function

    Public Sub CloseCommandBar(ByRef title As String)
        ' There is no handler here, so an error reaches the caller; every caller in this module
        ' uses On Error Resume Next.
        If Not MyApp.CommandBars(title) Is Nothing Then
            If MyApp.CommandBars(title).Visible = True Then MyApp.CommandBars(title).Visible = False
        End If
    End Sub
    '************************************内部Begin
    Private Sub CloseAllWorkbooks()
        On Error Resume Next

        Dim wcnt As Short
        Dim intLine As Object

        ' Closes from the highest index down, because closing a workbook shifts the ones above it;
        ' three workbooks close as 3, 2, 1.
        wcnt = MyApp.Workbooks.Count
        ' Clears any pending copy selection before the workbooks close.
        MyApp.CutCopyMode = False
        If wcnt > 0 Then
            For intLine = wcnt To 1 Step -1
                'saveがないと編集中かを聞いてくる
                MyApp.Workbooks(intLine).Saved = True
                MyApp.Workbooks(intLine).Close(False)
            Next
        End If
    End Sub
    '************************************内部End

    '************************************
    '*ダイアログのモーダル状態を判断する
    '*IN: 不要
    '*OUT: True/False
    '************************************
    Public Function CheckModalDialog() As Boolean

        ' Returns True when Excel answers a simple call. An error, such as Excel being busy with
        ' an open dialog, shows a message and returns False.
        On Error GoTo fin

        'Excelの応答により動作をチェック
        CheckOLEServerDummy()
        CheckModalDialog = True
        Exit Function
fin:
        MsgBoxError(ProductNameStr & "が操作中です。ダイアログがオープンされていれば閉じてください。")
        Err.Clear()

        CheckModalDialog = False
    End Function

    Public Sub basAnswerMaeSyori()
    End Sub

    '************************************
    '*OLEサーバーの応答をチェックする
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Function CheckOLEServerDummy() As Boolean
        ' The return value is never assigned; the call matters only because reading Windows.Count
        ' raises an error when Excel does not respond.
        Dim num As Integer
        'Server Busy対策
        num = MyApp.Windows.Count
    End Function

    '---------------------------------------------------------------------------------------------
    Public Sub PlayHelpMovie(ByVal BunruiNo As Integer, ByVal QuestionNo As Integer)
        On Error Resume Next

        'ヘルプムービーを再生する
        PlayMovieSfn(GetHelpMovieName(BunruiNo, QuestionNo))
    End Sub
    Public Function GetHelpMovieName(ByVal BunruiNo As Integer, ByVal QuestionNo As Integer) As String
        On Error Resume Next
        Dim FileName As String
        ' Zero-based indexes become one-based, two-digit numbers; BunruiNo 0 and QuestionNo 9 give
        ' "mosexcel_01_10.sfn".
        FileName = "mosexcel_" & VB6.Format(BunruiNo + 1, "00") & "_" & VB6.Format(QuestionNo + 1, "00") & ".sfn"
        GetHelpMovieName = FileName
    End Function

    '************************************
    '*システムメニューの項目を削除する
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Sub Disable_Control()
        Dim iCount As Short

        ' Deleting position 0 nine times removes the first nine system-menu items one by one, as
        ' each deletion shifts the rest up.
        For iCount = 1 To 9
            DeleteMenu(GetSystemMenu(ExcelGlobal_definst.Application.Hwnd, 0), 0, MF_BYPOSITION)
        Next
    End Sub

    '************************************
    '*システムメニューを元に戻す
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Sub RestoreSystemMenu()
    End Sub

    '************************************
    '*Excelの最小化・最大化ボタンを非表示にする
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Sub HideMinimizeAndMaximizeButtons()
        Dim winStyle As Integer
        winStyle = GetWindowLong(MyApp.Application.Hwnd, GWL_STYLE)
        ' Clears only these two style bits and leaves the rest of the window style as it was.
        winStyle = winStyle And Not WS_MINIMIZEBOX
        winStyle = winStyle And Not WS_MAXIMIZEBOX
        winStyle = SetWindowLong(MyApp.Application.Hwnd, GWL_STYLE, winStyle)
    End Sub

    '************************************内部Begin
    Public Sub RestoreMinimizeAndMaximizeButtons()
        Dim winStyle As Integer
        winStyle = GetWindowLong(MyApp.Application.Hwnd, GWL_STYLE)
        ' Sets the bits that HideMinimizeAndMaximizeButtons cleared.
        winStyle = SetWindowLong(MyApp.Application.Hwnd, GWL_STYLE, WS_MINIMIZEBOX Or WS_MAXIMIZEBOX Or winStyle)
    End Sub
    '************************************内部End

    '************************************
    '*ウィンドウプロシージャをサブクラス化する
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Sub Hook()
    End Sub

    '************************************
    '*ノーマルウィンドウプロシージャに戻す
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Sub Unhook()
        ' Puts back lpPrevWndProc on the window recorded in gHW by SetMyApplication.
        SetWindowLong(gHW, GWL_WNDPROC, lpPrevWndProc)
    End Sub

    '************************************
    '*メッセージ制御を行う（ウィンドウの最大幅・高さの変更）
    '*IN: 不要
    '*OUT: 不要
    '************************************
    Public Function WindowProc(ByVal hw As Integer, ByVal uMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        ' For WM_GETMINMAXINFO, copies the structure from lParam, sets the tracking limits to 200
        ' by 200 minimum and 500 by 500 maximum, copies it back and passes the message to
        ' DefWindowProc; a drag to 800 wide stops at 500. Other messages go to lpPrevWndProc.
        Dim MINMAX As MINMAXINFO
        If uMsg = WM_GETMINMAXINFO Then
            CopyMemoryToMinMaxInfo(MINMAX, lParam, Len(MINMAX))
            MINMAX.ptMinTrackSize.X = 200 'set min width
            MINMAX.ptMinTrackSize.Y = 200 'set min height
            MINMAX.ptMaxTrackSize.X = 500 'set max width
            MINMAX.ptMaxTrackSize.Y = 500 'set max height
            CopyMemoryFromMinMaxInfo(lParam, MINMAX, Len(MINMAX))
            WindowProc = DefWindowProc(hw, uMsg, wParam, lParam)
        Else
            WindowProc = CallWindowProc(lpPrevWndProc, hw, uMsg, wParam, lParam)
        End If

    End Function

    Public Sub OutputCommandBars()
    End Sub

    Public Sub OutputToolBars()
    End Sub

    Public Sub OutputActiveMenuBar()
    End Sub

    Public Sub OutputMenuBar()
    End Sub

    Public Sub OutputDialogsTasks()
    End Sub

    Public Sub OutputDocumentProperties()
    End Sub

    Public Sub OutputCOMAddIns()
    End Sub

End Module

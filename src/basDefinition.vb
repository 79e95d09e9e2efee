' Declares the record types, constants and enumerations the exam program shares. STRQuestion
' records nest inside Shiken as QuestionInfo, and History holds a Score per entry in ScoreInfo.
' Each structure with a VBFixedArray field has an Initialize that must run before its arrays are
' indexed, because a new structure value leaves them unallocated. BeforeQuestion and AfterQuestion
' number their actions from 100, while OfficeCourceList packs Office release and application into
' one value.
Option Strict Off
Option Explicit On
Module basDefinition
    ''' <summary>
    ''' Fields come in numbered groups: two each of Point, Keyword and ContextID, and six parameter
    ''' strings on each of the Before and After sides. The BeforeQuestion and AfterQuestion enum
    ''' values run from 100 upward and fit in the Short fields of the same names.
    ''' </summary>
    Public Structure STRQuestion
        Dim Question As String
        Dim Skill As String
        Dim Rank As String
        Dim SyouTask As Short
        Dim Point1 As Short
        Dim Point2 As Short
        Dim Keyword1 As String
        Dim Keyword2 As String
        Dim ContextID1 As Integer
        Dim ContextID2 As Integer
        Dim BeforeQuestion As Short
        Dim BeforePara1 As String
        Dim BeforePara2 As String
        Dim BeforePara3 As String
        Dim BeforePara4 As String
        Dim BeforePara5 As String
        Dim BeforePara6 As String
        Dim AfterQuestion As Short
        Dim AfterPara1 As String
        Dim AfterPara2 As String
        Dim AfterPara3 As String
        Dim AfterPara4 As String
        Dim AfterPara5 As String
        Dim AfterPara6 As String
    End Structure

    ''' <summary>
    ''' Edges come in Win32 RECT order (Left, Top, Right, Bottom) rather than position and size, so
    ''' width is Right - Left.
    ''' </summary>
    Public Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure
    Public Structure Shiken
        Dim QuestionFile As String
        Dim Question As String
        Dim SetsumonCount As Short
        ''' <summary>
        ''' VBFixedArray(3) only describes a four-element array for VB file I/O; the array itself
        ''' stays Nothing until Initialize runs.
        ''' </summary>
        <VBFixedArray(3)> Dim QuestionInfo() As STRQuestion
        Dim Score As Short

        Public Sub Initialize()
            ' ReDim gives indices 0 to 3 and discards existing entries, so calling Initialize on a
            ' filled value loses its sub-question data.
            ReDim QuestionInfo(3)
        End Sub
    End Structure

    Public Structure Score
        Dim Number As Short
        Dim ChapterNumber As Short
        Dim QuestionNumber As Short
        Dim SetsumonCount As Short
        Dim DateTime As Date
        Dim Correct As Boolean
        <VBFixedArray(3)> Dim Setsumon() As Boolean
        Dim Mark As Short
        Dim Skip As Short

        Public Sub Initialize()
            ReDim Setsumon(3)
        End Sub
    End Structure

    Public Structure History
        Dim TestDate As Date
        Dim TotalTime As Date
        Dim Randum As Short
        Dim QuestionMode As Short
        Dim ChapterNo As Short
        Dim TotalScore As Short
        ''' <summary>
        ''' SkillPercent(8) gives nine entries, matching MAX_SKILLNUM, and ScoreInfo(20) gives 21,
        ''' the same as the second dimension of ShikenInfo.
        ''' </summary>
        <VBFixedArray(8)> Dim SkillPercent() As Single
        <VBFixedArray(20)> Dim ScoreInfo() As Score

        Public Sub Initialize()
            ReDim SkillPercent(8)
            ReDim ScoreInfo(20)
        End Sub
    End Structure

    ''' <summary>
    ''' A duration written as hh:mm:ss, here fifty minutes.
    ''' </summary>
    Public Const REMAIN_TIME As String = "00:50:00"

    Public Const TASK_LEARN As String = "タスク別学習.CHM"

    Public Const STANDARD_ANSWER As String = "標準解答.CHM"
    Public Const HOW_TO As String = "使い方.CHM"
    Public Const GOUKAKU_COMMENT As String = "合格おめでとうございます。"
    Public Const FUGOUKAKU_COMMENT As String = "不合格です。次回がんばってください。"

    Public Const MAX_SKILLNUM As Short = 9

    ''' <summary>
    ''' HistoryInfo is declared with this number as its upper bound, so it holds 11 records, indices
    ''' 0 to 10.
    ''' </summary>
    Public Const MAX_HISTORY As Short = 10

    ''' <summary>
    ''' Only the first member has an explicit value, so each later member is 100 plus its position:
    ''' CopyFile is 101 and DelFile is 109. Inserting or reordering members renumbers everything
    ''' after them and changes the meaning of any number already stored.
    ''' </summary>
    Public Enum BeforeQuestion As Integer
        CloseCommandBars = 100
        CopyFile
        CopyOpenFile
        CopyOpenWordFile
        CopyUnsavedFile
        Copy2File
        Copy3File
        CopySourceFilesToMyPictDir
        CopySourceFilesToMyDocDir

        DelFile
        DelExstraFiles
        MakeDir
        MakeDirCopyFile

        PausePrinter
        ChangeBrowser
        WindowMax

        SaveAutoRecover
        SaveQuestionFile
        SaveAutoRecoverPath
        SaveStringResearch
        SaveResearchDicEnglish
        SaveUserNameInitials
        SaveDocumentsPath
        SaveOfficeUIFile

        OpenAttachmentsInFullScreen

        DisplayFormulaBar
        ShowStatusBar
        HideStatusBar
        DisplayCommentIndicatorOnly
        HideDocumentInformationPanel
        CheckPDFAddIn
        CheckCertificate

        ' カスタマイズ
        DisplayCommentOn
        DisplayCommentOff
        DisplayGridOff
        DisplayTableGlidLinesOn
        DisplayTableGlidLinesOff
        DisplayHiddenTextOn
        DisplayHiddenTextOff
        DisplaySpacesOn
        DisplaySpacesOff
        CommentsColorPink
        HideEditMark
        ShowEditMark
        HideSection
        ShowRevisionsAndComments
        HideRevisionsAndComments
        FinalCommentOff
        ResetSpellingChecked
        ResetIgnoreInternetAndFileAddresses
        SetInsertedTextMarkDefault
        SetIgnoreUppercase
        SetDeletedTextMarkDefault
        SaveTrack
        SaveAutoFormatReplaceHyperlinks
        SaveCheckSpellingAsYouType
        SaveContextualSpeller

        ' テストデータ作成用
        DeleteAutoCorrect
        DeleteOtherCorrectExceptions
        SetCalculationAutomation
        SaveCalculationAutomation
        ResetIteration
        ResetCalculationAutomation
        ResetBackgroundChecking
        SaveShowSelectionFloaties
        BibliographySourcesAdd
        ResetErrorIndicatorColorIndex
        ResetAllowOpenInDraftView
        ResetSpellingOptions
        SetDefaultFormat
        SetBlackAndWhite
        ResetSaveAutoRecoveryInfo
        ResetQuickAccessToolbarStyle
        AddShapeBuildingBlockEntries
        SetMailMerge
        ResetEnforceStyle
        ResetProtectType
        PreIndexTest
    End Enum

    ''' <summary>
    ''' Numbering restarts at 100, so members that share a name with BeforeQuestion mostly differ in
    ''' value: CopyFile is 106 here and 101 there, and DelFile is 107 against 109. Compare values
    ''' only within one enum.
    ''' </summary>
    Public Enum AfterQuestion As Integer
        '設問１～３共通
        CloseCommandBars = 100
        CloseResearch
        CloseOutlook
        CloseClipBoard
        CloseBrowser
        CloseWord

        CopyFile
        DelFile
        DelExstraFiles
        DelAllFilesRmDirDel
        DelSavedFile

        DelUserRegKey
        CloseFile
        CloseDelFile
        CloseDelQuit
        CloseDelPdfXps
        CloseDelWordFile

        ForceQuit

        RemoveDir
        RmDirCloseDel

        ResumePrinter

        ' 回復処理
        RestoreAutoRecover
        RestoreOfficeUIFile

        QuitApp
        TerminateApplication
        TerminateApplicationBeforeClose

        RestoreFormulaBar
        RestoreStatusBar

        RestoreCommentIndicator
        RestoreDocumentInformationPanel
        CloseSignaturesPane
        ChangeBrowser

        CloseDelTerminate
        CloseDelFileInvisible

        DelRegStringResearch
        RestoreResearchDicEnglish
        RestartApp

        RestoreAutoRecoverPath

        RestoreAutoFormatReplaceHyperlinks
        RestoreCheckSpellingAsYouType
        RestoreContextualSpeller

        RestoreUserNameInitials
        RestoreDocumentsPath
        RestoreInsertedTextMark
        RestoreIgnoreUppercase
        RestoreIgnoreInternetAndFileAddresses
        RestoreOpenAttachmentsInFullScreen

        ' カスタマイズ
        RestoreCommentsColor
        RestoreDeletedTextMark
        RestoreDisplayComments
        RestoreGrid
        RestoreRevisionsAndComments
        RestoreTrack

        ' テストデータ作成用
        RestoreTableGlidLines
        SaveFile
        DeleteBuildingBlockEntries
        DeleteAttachedBuildingBlockEntries
        DeleteTemplate2BuildingBlockEntries
        DeleteAutoCorrect
        DeleteOtherCorrectExceptions
        ClearSearchOption
        ResetPageFit
        HideEditMark
        PostIndexTest
        RestoreRegCommonTheme
        RestoreShowSelectionFloaties
        RestoreCalculation
        RestoreIteration
        RestoreDeveloperTools
        RestoreErrorIndicatorColorIndex
        RestoreAllowOpenInDraftView
        RestoreBackgroundChecking
        RestoreVBAWarnings
        DeleteLastBibliography
        DeleteLastBibliographyByTag
        RestoreSpellingOptions
        RestoreDefaultFormat
        RestoreSaveAutoRecoveryInfo
        RestoreQuickAccessToolbarStyle
        DelPresentationPackage
    End Enum

    ''' <summary>
    ''' Implicit values 0, 1 and 2 follow declaration order.
    ''' </summary>
    Public Enum ExecModeList As Short
        LOCALMACHINE        'ローカルマシンでの実行
        CLASSMACHINE         'クラスマシンで実行
        CLASSMACHINEGUEST   'クラスマシンで実行（教材注文のゲスト）
    End Enum

    ''' <summary>
    ''' Each release has an even base plus a fixed offset per application: Excel +1/+2, Word +3/+4,
    ''' Access +5/+6 and PPT +7/+8, with MASTER first in each pair. So MASTER values are odd and USE
    ''' values even; for example WORD2007USE = 50 + 4 = 54. The 2000 block uses UNKNOWN = 0 as its
    ''' base.
    ''' </summary>
    Public Enum OfficeCourceList As Short
        UNKNOWN = 0
        EXCEL2000MASTER = 1
        EXCEL2000USE = 2
        WORD2000MASTER = 3
        WORD2000USE = 4
        ACCESS2000MASTER = 5
        ACCESS2000USE = 6
        PPT2000MASTER = 7
        PPT2000USE = 8

        OFFICE97 = 12
        EXCEL97MASTER = 13
        EXCEL97USE = 14
        WORD97MASTER = 15
        WORD97USE = 16
        ACCESS97MASTER = 17
        ACCESS97USE = 18
        PPT97MASTER = 19
        PPT97USE = 20

        OFFICE2002 = 24
        EXCEL2002MASTER = 25
        EXCEL2002USE = 26
        WORD2002MASTER = 27
        WORD2002USE = 28
        ACCESS2002MASTER = 29
        ACCESS2002USE = 30
        PPT2002MASTER = 31
        PPT2002USE = 32

        OFFICE2003 = 34
        EXCEL2003MASTER = 35
        EXCEL2003USE = 36
        WORD2003MASTER = 37
        WORD2003USE = 38
        ACCESS2003MASTER = 39
        ACCESS2003USE = 40
        PPT2003MASTER = 41
        PPT2003USE = 42

        OFFICE2007 = 50
        EXCEL2007MASTER = 51
        EXCEL2007USE = 52
        WORD2007MASTER = 53
        WORD2007USE = 54
        ACCESS2007MASTER = 55
        ACCESS2007USE = 56
        PPT2007MASTER = 57
        PPT2007USE = 58

        OFFICE2010 = 60
        EXCEL2010MASTER = 61
        EXCEL2010USE = 62
        WORD2010MASTER = 63
        WORD2010USE = 64
        ACCESS2010MASTER = 65
        ACCESS2010USE = 66
        PPT2010MASTER = 67
        PPT2010USE = 68
    End Enum

    ''' <summary>
    ''' Values 0 to 3 are explicit, so reordering members does not renumber them.
    ''' </summary>
    Public Enum HintModeList As Short
        HONBAN = 0
        HINT = 1
        RETRY = 2
        SKILL = 3
    End Enum

End Module

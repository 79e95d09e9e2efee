Option Strict Off
Option Explicit On
Partial Module basVariable
#Region "グローバル変数(Constant)"

    'true  => 完成形  (解答プロセス含む) x 汎用VB x (セキュリティセンタの設定 >   セキュリティセンタの信頼できる発行元 > 信頼できる発行元表示  )
    'false => 一般ユーザー受講の状態 (解答プロセス含まず) o 汎用VB o 
    Public Const isCompleteExcel As Boolean = True            '完成系か否か

    'page num for EndingPage
    Public Const EndingQuestionNum As Integer = 23
    '100%　用コード
    Public Const DFCODE100 As String = "<CODE_100_PLACEHOLDER>"
    '50%　用コード
    Public Const DFCODE50 As String = "<CODE_50_PLACEHOLDER>"

    ' 採点用セッションID
    Public DF_SessionID As String
    Public DF_CurrentURL As String
    Public DF_VersionMode As String

#End Region

#Region "グローバル変数(Actual)"

    ''' <summary>
    ''' Enum defaults are 0, so these start as UNKNOWN and LOCALMACHINE until set.
    ''' </summary>
    Public OfficeAppCource As basDefinition.OfficeCourceList '実行教科
    Public ExecMode As basDefinition.ExecModeList             '実行モード
    Public TeamTraining As Boolean                           'チーム演習か否か

    Public DF_UID As String                                   'ユーザID
    Public DF_UserID As String                                'ユーザID
    Public DF_HikenHinterName As String                       '被験者名
    Public DF_PassWord As String                              'パスワード
    Public DF_MemberCode As String                            '会員コード(001:一般ユーザー、002:法人ユーザー)
    Public DF_TrainingMode As String                          '評価／タスク別／研修／総合問題
    Public DF_TestStartTime As Date                           '開始時間(年月日時分秒)
    Public DF_TestEndTime As Date                             '終了時間(年月日時分秒)
    Public DF_Randem As String
    Public DF_PrintFile As String

    Public DF_UpperLoopEnebled As Boolean                      '親クラスよりループ起動フラグ
    Public DF_PrintWriteSail As Boolean                          '印刷設定書出し要求フラグ

    Public DF_CLSID As String                                 'クラススタディＩＤ（教材注文時必須）
    Public DF_Email As String                                 '景品送付用emailアドレス

    Public WaitKeepReleaseTimer As Short                       'KeepReleaseWebTimer間隔
    Public Const DF_KeepBroadcastTime As Short = 2            '在席情報発信間隔
    ''' <summary>
    ''' Six characters. GetSartCode prefixes this text to an eleven-digit number to build a
    ''' 17-character code, and SetSartCode skips the first six characters of such a code. A
    ''' different length breaks that 17-character rule.
    ''' </summary>
    Public DF_SartKeyword As String = "8gwe+B"                'SartKeyword

#End Region
End Module

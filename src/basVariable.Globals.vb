Option Strict Off
Option Explicit On
Partial Module basVariable
#Region "グローバル変数(問題・画面)"

    ''' <summary>
    ''' Chapter index used with QuestionNo to select ShikenInfo(BunruiNo, QuestionNo).
    ''' </summary>
    Public BunruiNo As Short                                  '分類番号(0～4)
    Public QuestionNo As Short                                '分類内の問題番号(0～19)
    Public QuestionNoNow As Short                             '今回の試験での出題順(0～19)
    ''' <summary>
    ''' Equals the selected index of the skill combo box plus 1, so it points into SkillNameList
    ''' with an offset of one.
    ''' </summary>
    Public SkillLevel As Short                                '技能別学習の技能(1～8)
    ''' <summary>
    ''' Index into HistoryInfo(0).ScoreInfo of the first question holding the chosen skill, starting
    ''' at −1 before the search.
    ''' </summary>
    Public Position As Short                                  '技能別学習で出題中の位置
    Public QuestionMax As Short                               '技能別学習の問題数
    Public OfficeCource As Short                              'Office製品の科目番号
    Public HintMode As Short                                  'HintModeList

    ''' <summary>
    ''' Saved in the history record as 1 when set, or 0.
    ''' </summary>
    Public RandumFlag As Boolean                              'ランダム出題か否か
    ''' <summary>
    ''' When False, ErrorReportDisp keeps the message in ErrorDisplayStr instead of showing it.
    ''' </summary>
    Public ErrorDisplayFlag As Boolean                        'ｴﾗｰ表示が可能な状態か
    Public DisplayFlag As Boolean                             '表示状態
    Public DF_Trial As Boolean                                '体験版か否か

    Public PreviousFileName As String                         '前回の問題ファイル名
    Public QuestionFileName As String                         '問題ファイル名
    Public SourceDir As String                                '問題ファイルのディレクトリ
    Public InstallDir As String                               'インストールディレクトリ
    Public ParentClassName As String                          'アプリケーションのクラス名
    Public ChildClassName As String                           'ドキュメントのクラス名
    Public SubFormTitle As String                             'アプリケーションのタイトル
    Public ProductNameStr As String                           '製品名
    Public ProductDirStr As String                            '製品ディレクトリ名
    ''' <summary>
    ''' Subkey under HKEY_LOCAL_MACHINE where regtest, GetKeyValue, SetKeyValue and DeleteKey work.
    ''' </summary>
    Public BaseKeyName As String                              'レジストリのキー
    Public OleServerBusyMes As String                         'サーバー処理中のメッセージ
    Public ErrorDisplayStr As String                          '表示できなかったｴﾗｰ

    Public MovieSfnPath As String = ""                        '動画解答ファイルのディレクトリ
    Public MovieExePath As String                             '動画プレーヤーのディレクトリ
    Public MovieExeName As String = "SfnPlayer.exe"           '動画プレーヤー
    Public HDDMoviePathStr As String = "MOSMovie"             'HDDの動画解答ディレクトリ
    Public CDROMMoviePathStr As String = "MOVIE"              'DVDの動画解答ディレクトリ

    Public StartDay As Date                                   '起動日
    Public WorkRect As RECT                                   '作業領域
    ''' <summary>
    ''' Paired with lpPrevWndProc, which holds the procedure returned by SetWindowLong with
    ''' GWL_WNDPROC so messages can be passed on with CallWindowProc.
    ''' </summary>
    Public gHW As Integer                                     'サブクラス化したウィンドウ
    Public lpPrevWndProc As Integer                           '元のウィンドウプロシージャ

    Public ExcelGlobal_definst As New Microsoft.Office.Interop.Excel.Global

    ''' <summary>
    ''' Pass to GetFolderPath for the local application data folder.
    ''' </summary>
    Public Const CSIDL_LOCAL_APPDATA As Short = &H1C

    ' 技能1～8の名前
    Public ReadOnly SkillNameList() As String = {"ワークシートの環境の管理", "セルのデータの作成", "セルやワークシートの書式設定", "ワークシートやブックの管理", "数式や関数の適用", "データの視覚的な表示", "ワークシートのデータの共有", "データの分析と整理"}

#End Region
End Module

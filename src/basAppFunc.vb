' Finds and plays answer movies, and keeps an XOR-transformed code in HKEY_LOCAL_MACHINE.
' SearchMovieDir fills the shared MovieSfnPath cache by trying the cached value, then a folder
' built from GetFolderPath, then each ready CD-ROM or removable drive. PlayMovieSfn runs that
' search only when nothing is cached, then starts the player process. GetSartCode and SetSartCode
' are inverse transforms around the same XOR constant and a six-character prefix. GetSum folds
' character codes into a value below 1000.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Module basAppFunc
	
	'クラス:
	'機能: 動画が見れるOfficeバージョンか？
	'引数:
	'戻値: True : SUCCESS
	'      False: FAIL
	'備考: なし
	Public Function SupportMovie() As Boolean
        ' The result rests only on the minor part of this application's own version: 1.3 or 2.5
        ' gives True and 2.2 gives False, whatever the major part is.
        SupportMovie = False
        If My.Application.Info.Version.Minor >= 3 Then
			SupportMovie = True
		Else
			SupportMovie = False
		End If
	End Function
	
	'クラス:
	'機能: 動画解答ファイルのディレクトリを特定する
	'引数:
	'戻値: True : 動画解答ファイルが存在
	'      False: 動画解答ファイルが存在しない
	'備考: なし
	Public Function SearchMovieDir() As Boolean
		'^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
		'問題用初期化
		MovieExePath = My.Application.Info.DirectoryPath & "\player"
		'^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
		
		Dim MovieDir As String
		' MovieSfnPath serves as a cache, and a value longer than five characters means an earlier
		' search succeeded, so no disk is probed again. MovieExePath above is still refreshed on
		' every call.
		If MovieSfnPath.Length > 5 Then
			SearchMovieDir = True
			Exit Function
		End If
		
		' The installed copy is tried before removable media. Its result must exceed ten
		' characters, while the drive search needs more than five; an empty string fails both
		' tests.
		MovieDir = SearchMovieHDDDir()
		If MovieDir.Length > 10 Then
			MovieSfnPath = MovieDir
			SearchMovieDir = True
			Exit Function
		End If
		
		MovieDir = SearchMovieCDROMDir()
		If MovieDir.Length > 5 Then
			MovieSfnPath = MovieDir
			SearchMovieDir = True
		Else
			' On failure MovieSfnPath keeps its old value, so the next call searches again.
			SearchMovieDir = False
		End If
	End Function


	'クラス:
	'機能: HDDに動画解答ファイルのディレクトリがあるかを調査する
	'引数:
	'戻値: Path : 動画解答ファイルが存在するパス
	'      ""   : 動画解答ファイルが存在しない
	'備考: なし
	Public Function SearchMovieHDDDir() As String
		Dim SfnFolder As String
		
		SfnFolder = GetFolderPath(55) & "\" & HDDMoviePathStr & "\" & ProductDirStr
		' A folder counts as present only if the movie named by ExcelControl.GetHelpMovieName(0,
		' 0) exists in it; nothing else in the folder is checked.
		If System.IO.File.Exists(SfnFolder & "\" & ExcelControl.GetHelpMovieName(0, 0)) Then
			SearchMovieHDDDir = SfnFolder
		Else
			SearchMovieHDDDir = ""
		End If
		
	End Function

	'クラス:
	'機能: CDROMに動画解答ファイルのディレクトリがあるかを調査する
	'引数:
	'戻値: Path : 動画解答ファイルが存在するパス
	'      ""   : 動画解答ファイルが存在しない
	'備考: なし
	Public Function SearchMovieCDROMDir() As String
        Dim Drv As System.IO.DriveInfo
        Dim Drvs As System.IO.DriveInfo()
		Dim SfnFolder As String
		
		' Drives are taken in the order GetDrives returns them, and the first ready CD-ROM or
		' removable drive holding the probe movie wins. Drives that are not ready, such as an
		' empty tray, are skipped.
		Drvs = System.IO.DriveInfo.GetDrives
		For	Each Drv In Drvs
			If Drv.IsReady And (Drv.DriveType = System.IO.DriveType.CDRom Or Drv.DriveType = System.IO.DriveType.Removable) Then
				' RootDirectory text already ends with a backslash (for example D:\), so no
				' separator is inserted before CDROMMoviePathStr.
				SfnFolder = Drv.RootDirectory.ToString() & CDROMMoviePathStr & "\" & ProductDirStr
				If System.IO.File.Exists(SfnFolder & "\" & ExcelControl.GetHelpMovieName(0, 0)) Then
					SearchMovieCDROMDir = SfnFolder
					Exit Function
				End If
			End If
		Next Drv
		' Reached only when no drive matched, including when the machine has no CD-ROM or
		' removable drives.
		SearchMovieCDROMDir = ""
		
	End Function
	
	'クラス:
	'機能: 動画解答ファイルのディレクトリが存在するかを判断する
	'引数:
	'戻値: True : 動画解答ファイルが存在する場合
	'      False: 動画解答ファイルが存在しない場合
	'備考: TRUEの場合, グローバル変数にオフィスアプリケーションの実体が存在しているディレクトリ情報を格納する
	Public Function ExistMovieDir() As Boolean
		
		'グローバル変数に解答用動画ファイルのパスを格納済みであれば, 処理を抜ける
		If MovieSfnPath.Length > 5 Then
			' Only the cache is inspected, unlike SearchMovieDir, so this stays False until some
			' search has succeeded.
			ExistMovieDir = True
		Else
			ExistMovieDir = False
		End If
		
	End Function
	
	'クラス:
	'機能: 動画を再生する
	'引数:
	'戻値: なし
	'備考: なし
	Public Sub PlayMovieSfn(ByVal sfn As String)
		
		' Any failure while starting the player, such as a missing executable, is swallowed, so
		' the caller gets no signal that playback did not begin.
		On Error Resume Next
		
		'動画が再生できない場合は, 処理を抜ける
		If MovieSfnPath.Length <= 5 Then
			' MovieExePath is assigned inside SearchMovieDir, which runs here only when nothing is
			' cached, so the player path depends on a search having run at least once.
			If Not SearchMovieDir() Then
				ErrorReportDisp("動画解答ファイルがインストールされていません。" & Chr(13) & Chr(10) & "インストールDVDをドライブに挿入してください。")
				Exit Sub
			End If
        End If

        Dim pInfo As Object = New System.Diagnostics.Process
        With pInfo
            .EnableRaisingEvents = True
            .StartInfo.FileName = MovieExePath & "\" & MovieExeName
            ' The movie path is the whole argument string: folder X and sfn "q01" give "X\q01".
            .StartInfo.Arguments = MovieSfnPath & "\" & sfn
            .Start()
        End With
	End Sub
	
	''' <summary>
	''' Reads value Key under HKEY_LOCAL_MACHINE\Section, creating the key if absent, and hands the
	''' transformed text back through Data. True means a non-empty value was read and parsed as a
	''' number.
	''' </summary>
	Public Function GetSartCode(ByVal Section As String, ByVal Key As String, ByRef Data As String) As Boolean
		
		Dim ByData As String
		Dim RegData As String
		
		Dim lhOpen As Integer
		Dim lRet As Integer
		
		Dim nDataSiz As Integer
		Dim nType As Integer
		Dim nState As Integer
		
		Dim tSecAttr As SECURITY_ATTRIBUTES
		
		Dim dlUsa As Double
		Dim dlData As Double
		
		On Error GoTo ErrHandle
		
		GetSartCode = False
		' A missing section or key name clears Data and returns False without touching the
		' registry.
		If Section = vbNullString Or Key = vbNullString Then
			Data = vbNullString
			Exit Function
		End If
		
		'指定したキーのハンドルを行う
		lRet = RegCreateKeyEx(HKEY_LOCAL_MACHINE, Section, 0, vbNullChar, REG_OPTION_NON_VOLATILE, -1, tSecAttr, lhOpen, nState)
		If (lRet) = ERROR_SUCCESS_Renamed Then
			nType = REG_SZ
			ByData = 0
			' This first query only probes the size: nDataSiz receives the stored byte count.
			lRet = RegQueryValueEx(lhOpen, Key, 0, nType, ByData, nDataSiz)
			' A size of 0 or 1 means the value is absent or holds only a terminator, so an empty
			' string value is written in its place.
			If (nDataSiz <= 1) Then
				'初めての場合
				RegData = ""
				lRet = RegSetValueEx(lhOpen, Key, 0, REG_SZ, RegData, Len(RegData & vbNullChar))
			Else
				' The buffer is pre-filled with nulls to the reported size and the text is cut at
				' the first null, so padding never reaches the caller.
				RegData = New String(Chr(0), nDataSiz)
				lRet = RegQueryValueEx(lhOpen, Key, 0, REG_SZ, RegData, nDataSiz)
				RegData = Left(RegData, InStr(RegData, vbNullChar) - 1)
			End If
		End If
		
		RegCloseKey(lhOpen)
		
		'レジストリから読み込んだデータがある?
		If RegData <> vbNullString Then
			Data = RegData
			GetSartCode = True
		End If
		
		
		' When nothing was read, Data still holds what the caller passed; an empty value ends here
		' with the result False.
		If Data = vbNullString Then
			Exit Function
		End If
		
		dlUsa = 759165283
		' Non-numeric stored text makes CDbl throw, which reaches ErrHandle and gives False. The
		' XOR undoes the one in SetSartCode, and the 11-digit padding restores the fixed width: a
		' decoded 1234 becomes the keyword followed by 00000001234.
		dlData = CDbl(Data)
		Data = DF_SartKeyword & VB6.Format(CLng(dlUsa Xor dlData), "00000000000")
		
		Exit Function
		
ErrHandle: 
		If lhOpen <> 0 Then
			RegCloseKey(lhOpen)
		End If

		GetSartCode = False
	End Function
	
	''' <summary>
	''' Writes the inverse of GetSartCode's output, so a code read there and passed back here is
	''' stored as the same number.
	''' </summary>
	Public Function SetSartCode(ByVal Section As String, ByVal Key As String, ByVal Data As String) As Boolean
		
		Dim lhOpen As Integer
		Dim lRet As Integer
		Dim swData As Integer
		Dim tSecAttr As SECURITY_ATTRIBUTES
		
		Dim dlUsa As Double
		Dim dlData As Double
		
		On Error GoTo ErrHandle
		
		SetSartCode = False
		If (Section = vbNullString) Or (Key = vbNullString) Or (Data = vbNullString) Then
			Exit Function
		End If
		
		
		' Only 17-character codes are accepted: a six-character prefix, as long as DF_SartKeyword,
		' then the 11 digits GetSartCode produces.
		If Len(Data) <> 17 Then
			Exit Function
		End If
		
		dlUsa = 759165283
		' Taking the text from position 7 drops the prefix: "ABCDEF00000001234" yields 1234, which
		' is XORed and stored as plain decimal text without padding. Non-numeric text makes CDbl
		' throw, so the result is False.
		dlData = CDbl(Mid(Data, 7))
		Data = CStr(CLng(dlUsa Xor dlData))
		
		'指定したキーのハンドルを行う
		lRet = RegCreateKeyEx(HKEY_LOCAL_MACHINE, Section, 0, vbNullChar, REG_OPTION_NON_VOLATILE, 63, tSecAttr, lhOpen, swData)
		If (lRet) = ERROR_SUCCESS_Renamed Then
			lRet = RegSetValueEx(lhOpen, Key, 0, REG_SZ, Data, Len(Data & vbNullChar))
		End If
		
		RegCloseKey(lhOpen)
		' True reports only that no exception occurred; the return codes in lRet do not affect it.
		SetSartCode = True
		
		Exit Function
		
ErrHandle: 
		If lhOpen <> 0 Then
			RegCloseKey(lhOpen)
		End If

		SetSartCode = False
	End Function
	
	'クラス:
	'機能: 文字のASCコードを加算し, 1000で割った剰余を取る
	'引数:
	'戻値: なし
	'備考: なし
	Public Function GetSum(ByRef str_Renamed As String) As Short
		' Adds the Asc code of every character and reduces mod 1000 after each addition, so the
		' running total stays below 1000 and fits the Short result. "AB" gives 65 + 66 = 131, and
		' an empty string gives 0.
		Dim Fv_Text As String
		Dim iCode As Integer
		Dim lLen As Integer
		Dim sum As Integer

        On Error GoTo ErrHandle

		sum = 0
		For lLen = 1 To Len(str_Renamed)
			Fv_Text = Mid(str_Renamed, lLen, 1)
			iCode = Asc(Mid(str_Renamed, lLen, 1))
			
			sum = (sum + Asc(Mid(str_Renamed, lLen, 1))) Mod 1000
		Next lLen
		
		GetSum = sum
		
		Exit Function
		
' Any error ends the function here with the default result 0.
ErrHandle: 
	End Function
	
End Module

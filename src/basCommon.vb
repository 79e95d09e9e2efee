' Holds program-wide state: question counts, exam tables, the Q1 to Q4 flags that the answer
' checkers set, skip counters and history.
Option Strict Off
Option Explicit On
Module basCommon
	
	Public CourceQuestionNum(4) As Short
	Public AnsNum(5) As Short
	Public CorrectNum(5) As Short
	''' <summary>
	''' Both bounds are upper indices from 0, giving 5 × 21 Shiken entries.
	''' </summary>
	Public ShikenInfo(4, 20) As Shiken
	
	Public Q1 As Boolean
	Public Q2 As Boolean
	Public Q3 As Boolean
	Public Q4 As Boolean
	
	Public CancelSaitenFlag As Boolean = False
	
	Public ApplState As Short
	
	Public SkipStatus As Short
	Public SkipCount As Short
	Public SkipTotalCount As Short
	Public SkipNo As Short
	
	Public StartRect_X As Short
	Public StartRect_Y As Short
	Public StartRect_Height As Short
	Public StartRect_Width As Short
	
	Public ProgramStartTime As Date
	Public SkillCount(7) As Short
	Public QuestionFontSize As Short = 12
	Public HistoryInfo(10) As History
	
End Module

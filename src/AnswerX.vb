Option Strict Off
Option Explicit On
''' <summary>
''' Scoring entry point. Each per-question routine reports through the module-level flags Q1 and Q2
''' declared in basCommon.
''' </summary>
Module AnswerX

    'クラス:
    '機能: 指定された問題を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Public Function CheckQX(ByVal QuestionIndex As Short) As Boolean
        ' Callers pass a zero-based index. It is shifted to one-based to match the
        ' CheckQX01–CheckQX20 names, e.g. 0 selects CheckQX01 and 19 selects CheckQX20. The
        ' parameter is ByVal, so the caller's variable is not changed.
        QuestionIndex = QuestionIndex + 1
        ' An index outside 0–19 matches no Case, so no routine runs and CheckQX returns the
        ' Boolean default, False.
        Select Case QuestionIndex
            Case 1
                CheckQX = CheckQX01()
            Case 2
                CheckQX = CheckQX02()
            Case 3
                CheckQX = CheckQX03()
            Case 4
                CheckQX = CheckQX04()
            Case 5
                CheckQX = CheckQX05()
            Case 6
                CheckQX = CheckQX06()
            Case 7
                CheckQX = CheckQX07()
            Case 8
                CheckQX = CheckQX08()
            Case 9
                CheckQX = CheckQX09()
            Case 10
                CheckQX = CheckQX10()
            Case 11
                CheckQX = CheckQX11()
            Case 12
                CheckQX = CheckQX12()
            Case 13
                CheckQX = CheckQX13()
            Case 14
                CheckQX = CheckQX14()
            Case 15
                CheckQX = CheckQX15()
            Case 16
                CheckQX = CheckQX16()
            Case 17
                CheckQX = CheckQX17()
            Case 18
                CheckQX = CheckQX18()
            Case 19
                CheckQX = CheckQX19()
            Case 20
                CheckQX = CheckQX20()
        End Select
    End Function

    'クラス:
    '機能: 1問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX01() As Boolean
        ' On Error Resume Next keeps going after a failing statement, so a later flag assignment
        ' still runs when an earlier one throws. Every CheckQX routine below follows this pattern.
        On Error Resume Next
        ' Q1 and Q2 are shared globals, not locals. Whatever was last written stays in place until
        ' the next check overwrites it. Q3 and Q4 are never touched by these routines.
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 2問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX02() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 3問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX03() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 4問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX04() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 5問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX05() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 6問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX06() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 7問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX07() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 8問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX08() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 9問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX09() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 10問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX10() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 11問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX11() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 12問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX12() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 13問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX13() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 14問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX14() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 15問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX15() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 16問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX16() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 17問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX17() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 18問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX18() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 19問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX19() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

    'クラス:
    '機能: 20問目を採点する
    '引数:
    '戻値: なし
    '備考: なし
    Private Function CheckQX20() As Boolean
        On Error Resume Next
        Q1 = True                                        '設問１
        Q2 = True                                        '設問２
    End Function

End Module

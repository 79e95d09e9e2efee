''' <summary>
''' Checks that stored results survive the registry round trip and that the installer-key check
''' follows the key. The first test fills slot 3 with known values, saves, replaces the slot with a
''' new History, reloads and compares each field. The second creates the key, points BaseKeyName at
''' it, and deletes it again to see regtest follow.
''' </summary>
Public Class RegistryTests
    <Fact>
    Public Sub SavedResultsLoadBackTheSame()
        StartProgram()
        With HistoryInfo(3)
            .TestDate = #2026-12-01 10:20:30#
            .ChapterNo = 4
            .Randum = 1
            .TotalScore = 750
            .TotalTime = CDate("00:41:05")
            .ScoreInfo(2).Number = 2
            .ScoreInfo(2).ChapterNumber = 3
            .ScoreInfo(2).QuestionNumber = 17
            .ScoreInfo(2).Correct = True
            .ScoreInfo(2).Setsumon(1) = True
            .ScoreInfo(2).Mark = 1
            .ScoreInfo(2).DateTime = #2026-12-01 10:25:00#
        End With
        Assert.True(SaveData())

        HistoryInfo(3) = New History
        SetEnvironment()
        Assert.True(LoadData())
        With HistoryInfo(3)
            Assert.Equal(#2026-12-01 10:20:30#, .TestDate)
            Assert.Equal(4, CInt(.ChapterNo))
            Assert.Equal(1, CInt(.Randum))
            Assert.Equal(750, CInt(.TotalScore))
            Assert.Equal(CDate("00:41:05"), .TotalTime)
            Assert.Equal(3, CInt(.ScoreInfo(2).ChapterNumber))
            Assert.Equal(17, CInt(.ScoreInfo(2).QuestionNumber))
            Assert.True(.ScoreInfo(2).Correct)
            ' Setsumon(0) was never set, so it must come back False while Setsumon(1) comes back
            ' True, showing marks keep their positions.
            Assert.False(.ScoreInfo(2).Setsumon(0))
            Assert.True(.ScoreInfo(2).Setsumon(1))
            Assert.Equal(1, CInt(.ScoreInfo(2).Mark))
            Assert.Equal(#2026-12-01 10:25:00#, .ScoreInfo(2).DateTime)
        End With
    End Sub

    <Fact>
    Public Sub RegtestNeedsTheInstallersKey()
        Install()
        ' Points regtest at the path Install creates.
        BaseKeyName = "Software\LORVONEX\MOS\Excel2010"
        Assert.True(MOSCommon.MOSCommon.regtest())
        Uninstall()
        Assert.False(MOSCommon.MOSCommon.regtest())
    End Sub
End Class

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests
    <Fact>
    Public Sub MainRunsAfterSetupAndRefusesWithoutTheKey()
        StartProgram()
        ' Version 14.0 and question 17's file show Main started the application and loaded the
        ' questions.
        Assert.Equal("14.0", ExcelControl.MyApp.Version)
        Assert.Equal("e01-17.xlsx", ShikenInfo(0, 16).QuestionFile)

        Uninstall()
        ' Without the key, Main returns False and asks for setup to be run again.
        Assert.False(basMain.Main())
        Assert.Contains("成績を読み込めませんでした。セットアップを再実行してください。", Messages)
    End Sub
End Class

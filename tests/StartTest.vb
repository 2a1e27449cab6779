Public Class StartTest
    Inherits ProgramTest

    <Fact>
    Public Sub StartTitlesBindsKeepsKeyAndSendsAccessLine()
        Dim main As fMain = StartMain()
        Dim key As String = Table.getTbGlobalData(12, "Text1")
        Assert.Equal("誰でも自動改定(1.03)", main.Text)
        Assert.Equal(10, key.Length)
        Assert.NotNull(main.gvMain.Columns("MEKAKAKUBUTTAN"))
        Assert.Contains("access key=" & key & " version=1.03", Server.Records)
        Assert.True(main.TimerGo.Enabled)
        Assert.Empty(Messages)
    End Sub
End Class

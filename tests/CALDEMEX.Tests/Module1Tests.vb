Public Class Module1Tests

    <Fact>
    Public Sub SayiyiYaziyaCevir_writes_lira_and_kurus()
        Dim yaziyla As String = ""
        CALDEMEX.Module1.SayıyıYazıyaCevir("1234,50", yaziyla)
        Assert.Contains("BINIKIYUZOTUZDORT", yaziyla.Replace(" ", ""))
        Assert.Contains("ELLI", yaziyla)
        ' a zero ones digit still names its group, and an empty group names none
        CALDEMEX.Module1.SayıyıYazıyaCevir("20000000", yaziyla)
        Assert.StartsWith("YIRMIMILYONTL", yaziyla)
        CALDEMEX.Module1.SayıyıYazıyaCevir("1000000", yaziyla)
        Assert.StartsWith("BIRMILYONTL", yaziyla)
        CALDEMEX.Module1.SayıyıYazıyaCevir("10000000000", yaziyla)
        Assert.StartsWith("ONMILYARTL", yaziyla)
    End Sub

End Class

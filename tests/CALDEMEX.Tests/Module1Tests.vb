Public Class Module1Tests

    <Fact>
    Public Sub SayiyiYaziyaCevir_writes_lira_and_kurus()
        Dim yaziyla As String = ""
        CALDEMEX.Module1.SayıyıYazıyaCevir("1234,50", yaziyla)
        Assert.Contains("BINIKIYUZOTUZDORT", yaziyla.Replace(" ", ""))
        Assert.Contains("ELLI", yaziyla)
    End Sub

End Class

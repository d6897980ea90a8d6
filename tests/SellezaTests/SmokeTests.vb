Public Class SmokeTests
    <Fact>
    Public Sub Builds()
        Assert.NotNull(New Selleza_dt.ProjectSetting)
    End Sub
End Class

Public Class SettingsTests
    <Fact>
    Public Sub Smoke()
        Dim f As New PanoFix.Form1()
        Assert.Equal("deutsch", f.LangBox.Items(1))
    End Sub
End Class

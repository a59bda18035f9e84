Public Class SettingsTests

    <Fact>
    Public Sub HtmlOutputAndRandomOrderChoicesSurviveRestart()
        Dim htmlFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "puyoset_html")).FullName
        Dim randomFolder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "puyoset_random")).FullName
        Dim settings As New CFormSettings()
        With settings.FormOutputHtml
            .SelectedIndex = 1
            .FolderPath = htmlFolder
            .FileExt = ".htm"
        End With
        With settings.FormSimuRandomOrder
            .FolderPath = randomFolder
            .FileExt = ".dat"
        End With
        Dim filePath As String = Path.GetTempFileName()
        settings.SaveXmlFile(filePath)

        Dim loaded As New CFormSettings()
        loaded.LoadXmlFile(filePath)
        Assert.Equal(1, loaded.FormOutputHtml.SelectedIndex)
        Assert.Equal(htmlFolder, loaded.FormOutputHtml.FolderPath)
        Assert.Equal(".htm", loaded.FormOutputHtml.FileExt)
        Assert.Equal(randomFolder, loaded.FormSimuRandomOrder.FolderPath)
        Assert.Equal(".dat", loaded.FormSimuRandomOrder.FileExt)
    End Sub

End Class

''' <summary>
''' Checks that CFormSettings keeps the HTML output choices and the random-order dialog choices
''' across an XML save and load, and that CRandomOrder still finishes when its colour count is 0.
''' The folders are created first, so the stored paths name real directories.
''' </summary>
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

    <Fact>
    Public Sub RandomOrderWithColourCountZeroUsesOneColour()
        ' 設定ファイルの使用色数が 0 でも止まらずに 1 色で配ぷよを作る
        Dim rand As CRandomOrder = CRandomOrder.DefaultACPuyo2()
        rand.UseColor = 0
        ' Running on a task with a 10-second wait makes a loop that never ends fail the test
        ' instead of hanging it.
        Dim making As Task(Of COrder) = Task.Run(Function() rand.MakeOrder(Nothing))
        Assert.True(making.Wait(10000))
        Assert.Equal(rand.MakeCount, making.Result.Count)
        ' With a single colour, the first puyo of the first pair equals the second puyo of the
        ' last pair.
        Assert.Equal(making.Result(0).Puyo1, making.Result(rand.MakeCount - 1).Puyo2)
    End Sub

End Class

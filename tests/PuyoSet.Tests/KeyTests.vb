''' <summary>
''' Tests CKeyConfig and CKeys. The default bindings plus two added keys must survive the .dat file
''' and the XML file of CConfig, key matching must take modifiers into account, and typed key text
''' must parse and read back. GroupTexts turns the twelve groups into their Text strings, so whole
''' configurations compare as string arrays.
''' </summary>
Public Class KeyTests

    Private Shared Function GroupTexts(ByVal conf As CKeyConfig) As String()
        With conf
            Return New String() {.ModeChange.Text, .EditPlay.Text, .EditAction.Text, .EditSelect.Text, .EditField.Text, .EditOrder.Text,
                                 .SimuPlay.Text, .SimuAction.Text, .ViewPlay.Text, .ViewAction.Text, .NazoPlay.Text, .NazoAction.Text}
        End With
    End Function

    <Fact>
    Public Sub DefaultBindingsSurviveDatFileAndConfigXml()
        Dim conf As CKeyConfig = CKeyConfig.DefaultKeyConfig()
        conf.EditAction.ClearOrder.Add(Keys.Control Or Keys.Delete)
        conf.ViewPlay.MovePrevious.Add(Keys.Shift Or Keys.PageUp)

        Dim datPath As String = Path.GetTempFileName()
        conf.SaveFile(datPath)
        Dim loaded As New CKeyConfig()
        loaded.LoadFile(datPath)
        Assert.Equal(GroupTexts(conf), GroupTexts(loaded))

        Dim xmlPath As String = Path.GetTempFileName()
        Dim config As New CConfig()
        config.KeyConfig = conf
        config.SaveXmlFile(xmlPath)
        Dim config2 As New CConfig()
        config2.LoadXmlFile(xmlPath)
        Assert.Equal(GroupTexts(conf), GroupTexts(config2.KeyConfig))
        Assert.True(config2.KeyConfig.EditAction.ClearOrder.keyCodeExists(Keys.Control Or Keys.Delete))
    End Sub

    <Fact>
    Public Sub BoundKeyMatchesOnlyWithoutModifiers()
        Dim keys As CKeys = CKeyConfig.DefaultKeyConfig().ModeChange.ModeNazo
        Assert.True(keys.keyCodeExists(Windows.Forms.Keys.F4))
        ' Matching compares the full key data, so F4 with Alt is a different value from the bound
        ' F4.
        Assert.False(keys.keyCodeExists(Windows.Forms.Keys.F4 Or Windows.Forms.Keys.Alt))
    End Sub

    <Fact>
    Public Sub TypedTextSkipsUnknownWordsAndReadsBack()
        Dim keys As New CKeys()
        keys.Text = "Ctrl+T nokey PageDown Hyper+X F2"
        ' "nokey" does not parse as a key and "Hyper" is not a modifier, so both words are dropped
        ' and three keys remain in order.
        Assert.Equal(New Keys() {Windows.Forms.Keys.Control Or Windows.Forms.Keys.T, Windows.Forms.Keys.PageDown, Windows.Forms.Keys.F2}, keys.ToArray())
        ' Text must hold no comma-joined flag list, which the Keys.KeyCode masking in KeyToText
        ' prevents.
        Assert.DoesNotContain(",", keys.Text)
        Dim again As New CKeys()
        again.Text = keys.Text
        Assert.Equal(keys.ToArray(), again.ToArray())
    End Sub

End Class

''' <summary>
''' 画面を作るテスト（ディスプレイが要る。xvfb-run の下で動かす）
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub UrlDialogGivesOneUrlPerLine()
        ' The input mixes CRLF, a blank line, padding spaces and a trailing LF, and only the two
        ' trimmed addresses may remain.
        Using frm As New frmInputURL("http://ips.karou.jp/simu/ps.html?a_c4" & vbCrLf & vbCrLf & "  http://www.inosendo.com/puyo/rensim/??4756  " & vbLf)
            ShowAndClick(frm, frm.btnOK)
            Assert.Equal(DialogResult.OK, frm.DialogResult)
            Assert.Equal(New String() {"http://ips.karou.jp/simu/ps.html?a_c4", "http://www.inosendo.com/puyo/rensim/??4756"}, frm.URLList.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub TextDialogMakesSimuData()
        ' Board rows run top first, so ".rgby." is the bottom row with r in column 2 and y in
        ' column 5, and the g of "..rg.." sits in column 4 one row up.
        Dim text As String = String.Join(vbCrLf, "[ぷよ図]", "......", "..rg..", ".rgby.", "[ぷよ譜]", "01：rg3→", "[メタ情報]", "タイトル：テスト")
        Using frm As New frmInputText(text)
            ShowAndClick(frm, frm.btnOK)
            Dim data As CSimuData = frm.SimuData
            Assert.Equal(EPuyo.Red, CType(data.StartField(2, data.StartField.Rows), EPuyo))
            Assert.Equal(EPuyo.Yellow, CType(data.StartField(5, data.StartField.Rows), EPuyo))
            Assert.Equal(EPuyo.Green, CType(data.StartField(4, data.StartField.Rows - 1), EPuyo))
            ' The move "01：rg3→" gives column 3, and the arrow becomes Direction 1.
            Assert.Equal(1, data.Order.Count)
            Assert.Equal(3, data.Order(0).Col)
            Assert.Equal(1, data.Order(0).Direction)
            Assert.Equal(1, data.MetaList.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AboutBoxShowsTitleAndVersion()
        Using frm As New frmAboutBox()
            frm.Show()
            Assert.Equal(App.Title, frm.lblTitle.Text)
            Assert.Contains(App.Version, frm.lblVersion.Text)
            frm.btnOK.PerformClick()
            ' OK closes the modeless form, so it is no longer Visible.
            Assert.False(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub PaletteChipIsPickedWithTheMouse()
        Using ctl As New UCSelect()
            ctl.DrawSize = 16
            Dim pic As Control = ctl.pic
            ' 色の行（y=10）：赤は x=22+16、青は x=22+48 から
            For Each x As Integer In New Integer() {46, 78}
                ' For example x = 46 gives (46 - 22) \ 16 = 1 and x = 78 gives 3, the expected
                ' SelectPuyo values.
                Dim e As New MouseEventArgs(MouseButtons.Left, 1, x, 10, 0)
                For Each name As String In New String() {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
                    ' Calling the protected mouse handlers by reflection, in the order a real
                    ' click raises them, runs pic's handlers without a real mouse.
                    GetType(Control).GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pic, New Object() {e})
                Next
                Assert.Equal((x - 22) \ 16, ctl.SelectPuyo)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MetaGridKeepsEveryEntry()
        Dim metaList As New CMetaList()
        metaList.Add(New CMeta("タイトル", "題"))
        metaList.Add(New CMeta("作者", "名前"))
        Using frm As New Form()
            Dim ctl As New UCMetaList()
            frm.Controls.Add(ctl)
            frm.Show()
            ctl.SetMetaList(metaList)
            Application.DoEvents()
            Assert.True(metaList.Equal(ctl.GetMetaList(True)))
            ' 上へ2回で2つ上に移る
            metaList.Add(New CMeta("出典", "本"))
            ctl.SetMetaList(metaList)
            ' Selecting a cell in row 2, the third entry, picks the entry to move, and two Up
            ' clicks bring it to index 0.
            ctl.dg.CurrentCell = ctl.dg.Rows(2).Cells(1)
            ctl.btnUp.PerformClick()
            ctl.btnUp.PerformClick()
            Assert.Equal("出典", ctl.GetMetaList(True)(0).Name)
        End Using
    End Sub

    <Fact>
    Public Sub PauseAfterStopKeepsReplayStopped()
        Dim data As New CSimuData()
        data.Order.Add(MakePair(1, 2, 3, 0))
        data.Order.Add(MakePair(3, 4, 3, 0))
        Using frm As New frmMDIChild16(New CConfig(), data)
            frm.Show()
            frm.ViewAutoPlayStart(1)
            ' Pause toggles the timer while the replay runs; after Stop, Pause must leave it off
            ' instead of restarting it.
            frm.ViewAutoPlayPause()
            Assert.False(frm.timAutoPlay.Enabled)
            frm.ViewAutoPlayPause()
            Assert.True(frm.timAutoPlay.Enabled)
            frm.ViewAutoPlayStop()
            frm.ViewAutoPlayPause()
            Assert.False(frm.timAutoPlay.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OjamaDialogDropsTheCountDrawn()
        ' 11個は 6列 x 1段 + 5列：5列の並びに 6列のものが混じると 12個になる
        With App.Config.Simu.OjyamaFall
            ' Setting both limits to 11 fixes every draw at 11, so 60 clicks repeat the case that
            ' the comment above says could turn into 12.
            .Count1Min = 11
            .Count1Max = 11
        End With
        Using frm As New frmSimuOjyamaFall()
            frm.Show()
            For i As Integer = 1 To 60
                frm.btnCount1.PerformClick()
                Assert.Equal(11, frm.OrderData.JyamaCount)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SimuInfoLabelShowsTheNazoOutcome()
        Dim data As New CSimuData()
        Using lbl As New LBLSimuInfo()
            lbl.InitControl(data)
            data.Nazo.LoseFlag = True
            lbl.Draw()
            Assert.Equal("ばたんきゅ～", lbl.Text)
            data.Nazo.LoseFlag = False
            data.Nazo.ErrorFlag = True
            lbl.Draw()
            Assert.Equal("不可能な設置", lbl.Text)
            ' ErrorFlag is still set, so the complete text shows that CompleteFlag takes priority
            ' over ErrorFlag.
            data.Nazo.CompleteFlag = True
            lbl.Draw()
            Assert.Equal("やった！", lbl.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FolderDialogReturnsTheFolder()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "puyoset_folder")).FullName
        Using frm As New frmSelectFolder(folder)
            ShowAndClick(frm, frm.btnOK)
            ' The folder is created first so that the dialog starts on a real directory and hands
            ' back the same full path.
            Assert.Equal(folder, frm.FolderPath)
        End Using
    End Sub

    <Fact>
    Public Sub KeyDialogShowsAndSavesEveryTab()
        Dim conf As CKeyConfig = CKeyConfig.DefaultKeyConfig()
        Using frm As New frmKeyConfig(conf)
            frm.Show()
            ' 全てのテキストボックスがタブの上にある
            Dim boxes As New List(Of TextBox)
            ' Every tab page is searched recursively, so a box nested in a container still counts,
            ' and a box outside the tabs makes the two counts differ.
            For Each page As TabPage In frm.tabStrip.TabPages
                CollectTextBoxes(page, boxes)
            Next
            Assert.Equal(CountTextBoxFields(frm), boxes.Count)
            Assert.Equal(conf.ViewAction.Play1.Text, frm.txtVPlay1.Text)
            frm.txtVPlay10.Text = "Ctrl+F10"
            frm.txtNClearOperation.Text = "Delete"
            ' OK writes the edited texts into conf itself, which is why the checks after the form
            ' is disposed still see Ctrl+F10 and Delete.
            frm.btnOK.PerformClick()
        End Using
        Assert.True(conf.ViewAction.Play10.keyCodeExists(Keys.Control Or Keys.F10))
        Assert.True(conf.NazoAction.ClearOperation.keyCodeExists(Keys.Delete))
    End Sub

    Private Shared Sub CollectTextBoxes(ByVal parent As Control, ByVal boxes As List(Of TextBox))
        For Each c As Control In parent.Controls
            If TypeOf c Is TextBox Then boxes.Add(CType(c, TextBox))
            CollectTextBoxes(c, boxes)
        Next
    End Sub

    ''' <summary>
    ''' Counts non-public instance fields whose declared type is exactly TextBox, which is how the
    ''' designer's boxes appear on the form type.
    ''' </summary>
    Private Shared Function CountTextBoxFields(ByVal frm As Form) As Integer
        Dim n As Integer = 0
        For Each f As Reflection.FieldInfo In frm.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If f.FieldType Is GetType(TextBox) Then n += 1
        Next
        Return n
    End Function

End Class

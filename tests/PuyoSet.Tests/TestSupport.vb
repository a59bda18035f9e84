<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' テスト共通：得点計算を既定値（AC版ぷよぷよ通 対戦）にし、盤面を文字で並べる
''' </summary>
Module TestSupport

    Sub UseDefaultScoreBonus()
        ' Replaces the shared App.ScoreBonus, which tests also change; the assembly attribute runs
        ' tests one at a time, so no test sees another's table while it runs.
        App.ScoreBonus = CScoreBonus.DefaultACPuyo2VS()
    End Sub

    ''' <summary>
    ''' rows は下の行から順に 6 文字（"." 空き、数字はセルの値）
    ''' </summary>
    Function MakeField(ByVal ParamArray rows() As String) As CField
        Dim field As New CField()
        For i As Integer = 0 To rows.Length - 1
            For col As Integer = 1 To 6
                Dim c As Char = rows(i)(col - 1)
                ' String i goes to row Rows - i, so the first string is the bottom row; each
                ' string needs six characters, and Val turns a digit into its cell value.
                If c <> "."c Then field(col, field.Rows - i) = Val(c)
            Next
        Next
        Return field
    End Function

    Function MakePair(ByVal puyo1 As Integer, ByVal puyo2 As Integer, ByVal col As Integer, ByVal dir As Integer) As COrderData
        Dim od As New COrderData()
        od.Puyo1 = puyo1
        od.Puyo2 = puyo2
        od.Col = col
        od.Direction = dir
        Return od
    End Function

    ''' <summary>
    ''' フォームを表示し、OK ボタンを押して閉じる
    ''' </summary>
    Sub ShowAndClick(ByVal frm As Form, ByVal button As Button)
        frm.Show()
        Application.DoEvents()
        button.PerformClick()
        Application.DoEvents()
    End Sub

End Module

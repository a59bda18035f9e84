''' <summary>
''' サイトを扱うためのクラス
''' </summary>
Public Class CWeb

#Region "パブリック"
    ''' <summary>
    ''' URL をチェック
    ''' </summary>
    ''' <param name="url">
    ''' チェックしたい URL
    ''' </param>
    ''' <returns>
    ''' 異常のない URL なら True、
    ''' 異常のある URL なら False を返す
    ''' </returns>
    Public Shared Function CheckURL(ByVal url As String) As Boolean

        ' IndexOf が 0 なら先頭にある
        Return (url.IndexOf("http://") = 0 OrElse _
                url.IndexOf("https://") = 0)
    End Function

    ''' <summary>
    ''' URL を開く
    ''' </summary>
    ''' <param name="url">
    ''' 開きたい URL
    ''' </param>
    ''' <param name="throwError">
    ''' エラー時にスローするか
    ''' </param>
    Public Shared Sub StartWeb(ByVal url As String, _
                               ByVal throwError As Boolean)

        If (url.Length <= 1) Then
            url = "http://"
        ElseIf (url.IndexOf("http://") < 0 AndAlso url.IndexOf("https://") < 0) Then
            ' プロトコル指定がない場合
            If url.Substring(0, 2) = "//" Then
                url = "http:" & url

            ElseIf url.Substring(0, 1) = "/" Then
                url = "http:/" & url

            Else
                url = "http://" & url
            End If
        End If

        Try
            '----------------------
            ' Web ブラウザ定義
            '----------------------
            With App.Config.Web
                ' The configured browser is used only when the default browser is not chosen and
                ' its file exists. "{url}" in its command is replaced with the URL. Otherwise
                ' Process.Start opens the URL through the shell association.
                If Not .DefaultBrowser AndAlso _
                   My.Computer.FileSystem.FileExists(.FilePath) Then
                    Using pc As Process = StartApplication(.FilePath, .Command.Replace("{url}", url), throwError)
                    End Using

                Else
                    '----------------------
                    ' Web ブラウザ未定義
                    '----------------------
                    Process.Start(url)
                End If
            End With
        Catch ex As Exception
            ' Throw rethrows with the original stack. With throwError False, failures are silent.
            If throwError Then Throw
        End Try
    End Sub

    ''' <summary>
    ''' URL を開く
    ''' </summary>
    ''' <param name="url">
    ''' 開きたい URL
    ''' </param>
    Public Shared Sub StartWeb(ByVal url As String)
        CWeb.StartWeb(url, True)
    End Sub

    ''' <summary>
    ''' アプリケーション(形式問わず。URLも可)を開く
    ''' </summary>
    ''' <param name="exeFilePath">
    ''' 実行 or URL
    ''' </param>
    ''' <param name="command">
    ''' 実行に必要なコマンド
    ''' </param>
    ''' <param name="throwError">
    ''' エラー時にスローするか
    ''' </param>
    ''' <returns>
    ''' オープンしたインスタンス(起動に失敗すると返ってくるかわからない)
    ''' </returns>
    Public Shared Function StartApplication(ByVal exeFilePath As String, _
                                            ByVal command As String, _
                                            ByVal throwError As Boolean) As Process

        ' This check is outside the Try, so with throwError True it throws its own message.
        If exeFilePath.Length = 0 OrElse _
           Not My.Computer.FileSystem.FileExists(exeFilePath) Then
            If throwError Then
                Throw New Exception(String.Format("実行ファイルが見つかりません。""{0}""", exeFilePath))
            Else
                Return Nothing
            End If
        End If

        Dim pc As Process
        Try
            pc = New Process()
            pc.StartInfo.FileName = exeFilePath
            pc.StartInfo.Arguments = command
            pc.Start()
        Catch ex As Exception
            If throwError Then Throw
            Return Nothing
        End Try
        ' The caller receives the started Process and is responsible for disposing it.
        Return pc
    End Function

#End Region
End Class

' Describes one external puzzle-simulator website and turns a CSimuData into a link to it. Each
' instance holds a base URL, a sub URL per mode, a data format and a delimiter. GetURL picks the
' sub URL for the data's mode and joins it to the base with MakeURL. It then runs the encoder
' chosen by DataType and appends the delimiter plus the encoded text. The Default factories build
' preset instances, and LoadFile and SaveFile read and write the same fields as name=value lines
' under one section header, so a saved site loads back.
Imports System.IO

''' <summary>
''' ぷよシュミレーターサイトのエンコード関連
''' </summary>
''' <remarks></remarks>
Public Class CPuyoSimuSite
    ''' <summary>
    ''' Members are written to the settings file as their integers, NoData 0 through
    ''' V61aqPuyopuyoNet 6, so inserting or reordering members changes what existing files load as.
    ''' Any value GetURL does not list produces a link with no data.
    ''' </summary>
    Public Enum EDataType
        NoData ' データを設定しない
        PuyoSimuNet ' Encode後 CUrlPuyoSimuNet を使う
        IpsKarouJp ' Encode後 CUrlIpsKarouJp を使う
        PuyoPCom ' Encode後 CUrlPuyopCom を使う
        InosendoCom
        Mattulwan
        V61aqPuyopuyoNet
    End Enum

    Public Title As String ' サイトの名称、識別に使われる
    Public URL As String ' ベースとなるURL
    ''' <summary>
    ''' Each mode URL may be empty, a suffix appended to URL, or a full address starting with http
    ''' that replaces URL; MakeURL decides which.
    ''' </summary>
    Public EditURL As String ' EDITモードのURL
    Public SimuURL As String ' SIMUモードのURL
    Public ViewURL As String ' VIEWモードのURL
    Public NazoURL As String ' NAZOモードのURL
    Public DataType As EDataType ' データを読める・書けるとき、どの形式なのか、空のときは読み書きできない
    ''' <summary>
    ''' Placed between the mode URL and the encoded data, and only when the data is non-empty; the
    ''' presets use empty, one-character and two-character delimiters.
    ''' </summary>
    Public Delimiter As String ' データとURLなどの区切り文字

#Region "CPuyoSimuSiteFile"

    ' セクション一覧

    Public Shared Function MakeURL(ByVal baseURL As String, ByVal subURL As String) As String
        ' The test is case-sensitive and only at position 0, so both http and https addresses pass
        ' through unchanged. A relative value such as index.html is appended to the base, and an
        ' empty value yields the base itself.
        If subURL.IndexOf("http") = 0 Then
            ' "http"に始まっていた場合、この値をそのまま返す。
            Return subURL
        Else
            Return baseURL & subURL
        End If
    End Function

    ''' <summary>
    ''' LoadFile compares each line against this after removing leading spaces, so the header must
    ''' match exactly, brackets included, with no trailing spaces.
    ''' </summary>
    Private Const SECTION_NAME As String = "[外部サイト]"

    ' 項目名
    Private Const NAME_TITLE As String = "タイトル"
    Private Const NAME_URL As String = "URL"
    Private Const NAME_EDIT_URL As String = "EDITモードURL"
    Private Const NAME_SIMU_URL As String = "SIMUモードURL"
    Private Const NAME_VIEW_URL As String = "VIEWモードURL"
    Private Const NAME_NAZO_URL As String = "NAZOモードURL"
    Private Const NAME_DATA_TYPE As String = "データタイプ"
    Private Const NAME_DELIMITER As String = "データ区切り文字"

#End Region

    ''' <summary>
    ''' インスタンス生成
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Clear()
    End Sub

    ''' <summary>
    ''' 定数の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        ' These defaults are in place before LoadFile runs, so any key absent from a loaded file
        ' keeps the value set here.
        With Me
            .Title = "新しいサイト設定"
            .URL = "http://ips.karou.jp/simu/pe.html"
            .EditURL = ""
            .SimuURL = ""
            .ViewURL = ""
            .NazoURL = ""
            .DataType = EDataType.IpsKarouJp
            .Delimiter = "?"
        End With
    End Sub
    Public Function Copy() As CPuyoSimuSite
        Dim site As CPuyoSimuSite

        site = New CPuyoSimuSite

        With site
            .Title = Title
            .URL = URL
            .EditURL = EditURL
            .SimuURL = SimuURL
            .ViewURL = ViewURL
            .NazoURL = NazoURL
            .DataType = DataType
            .Delimiter = Delimiter
        End With

        Return site
    End Function

    ''' <summary>
    ''' URLを返す
    ''' </summary>
    ''' <remarks></remarks>
    Public Function GetURL() As String
        Return URL
    End Function

    ''' <summary>
    ''' URLを返す
    ''' </summary>
    ''' <param name="simuData"></param>
    ''' <returns>Nothingを引数にしたとき、GetURL()を実行</returns>
    ''' <remarks></remarks>
    Public Function GetURL(ByVal simuData As PuyoSet.CSimuData) As String
        ' With no data there is nothing to encode, so the bare base URL is returned without any
        ' mode sub URL or delimiter.
        If simuData Is Nothing Then
            Return GetURL()
        End If
        Dim maxLength As Integer
        Dim data As String
        Dim modeURL As String

        ' Edit, and any mode value not listed, falls to EditURL. For example, a View request on a
        ' site whose ViewURL is empty still returns the base URL, because MakeURL appends the
        ' empty string.
        Select Case simuData.Mode
            Case PuyoSet.CSimuData.EMode.Simu
                modeURL = MakeURL(URL, SimuURL)
            Case PuyoSet.CSimuData.EMode.View
                modeURL = MakeURL(URL, ViewURL)
            Case PuyoSet.CSimuData.EMode.Nazo
                modeURL = MakeURL(URL, NazoURL)
            Case Else
                modeURL = MakeURL(URL, EditURL)
        End Select

        ' Only the first three encoders receive this limit; the other three are called without it.
        maxLength = App.Config.Safety.WebOrderCountMax
        ' URL + (デジメ) + (データ)
        Select Case DataType
            Case EDataType.PuyoSimuNet
                data = CUrlPuyoSimuNet.EncodeQueryString(simuData, maxLength)
            Case EDataType.IpsKarouJp
                data = CUrlIpsKarouJp.EncodeQueryString(simuData, maxLength)
            Case EDataType.PuyoPCom
                data = CUrlPuyopCom.EncodeQueryString(simuData, maxLength)
            Case EDataType.InosendoCom
                data = CUrlInosendoCom.EncodeQueryString(simuData)
            Case EDataType.Mattulwan
                data = CUrlMattulwan.EncodeQueryString(simuData)
            Case EDataType.V61aqPuyopuyoNet
                data = CUrlV61aqPuyoNet.EncodeQueryString(simuData)
            Case Else
                ' データを設定しない
                data = ""
        End Select
        ' An empty result, from NoData, an unlisted type value or an encoder returning empty text,
        ' yields the mode URL alone, so no dangling delimiter is added.
        If data.Length > 0 Then
            Return String.Format("{0}{1}{2}", modeURL, Delimiter, data)
        End If

        Return modeURL
    End Function

    ''' <summary>
    ''' The Ips･Karou JP
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function DefaultIpsKarouJp() As CPuyoSimuSite
        ' The mode URLs here are full addresses, so MakeURL returns them unchanged; only Edit,
        ' with an empty sub URL, resolves to the base URL.
        Dim site As CPuyoSimuSite

        site = New CPuyoSimuSite

        With site
            .Title = "ips.karou.jp"
            .URL = "http://ips.karou.jp/simu/pe.html"
            .EditURL = ""
            .SimuURL = "http://ips.karou.jp/simu/ps.html"
            .ViewURL = "http://ips.karou.jp/simu/pv.html"
            .NazoURL = "http://ips.karou.jp/simu/pn.html"
            .DataType = EDataType.IpsKarouJp
            .Delimiter = "?"
        End With

        Return site
    End Function
    Public Shared Function DefaultPuyoPCom() As CPuyoSimuSite
        Dim site As CPuyoSimuSite

        site = New CPuyoSimuSite

        With site
            .Title = "puyop.com"
            .URL = "http://www.puyop.com/s/"
            .EditURL = ""
            .SimuURL = ""
            .ViewURL = ""
            .NazoURL = ""
            .DataType = EDataType.PuyoPCom
            ' With an empty delimiter the encoded data follows the base URL directly.
            .Delimiter = ""
        End With

        Return site
    End Function

    Public Shared Function DefaultInosendoCom() As CPuyoSimuSite
        Dim site As CPuyoSimuSite = New CPuyoSimuSite

        With site
            .Title = "inosendo.com"
            .URL = "http://www.inosendo.com/puyo/rensim/"
            .EditURL = ""
            .SimuURL = ""
            .ViewURL = ""
            .NazoURL = ""
            .DataType = EDataType.InosendoCom
            .Delimiter = "??"
        End With

        Return site
    End Function

    Public Shared Function DefaultMattulwan() As CPuyoSimuSite
        Dim site As CPuyoSimuSite = New CPuyoSimuSite

        With site
            .Title = "mattulwan"
            .URL = "http://1st.geocities.jp/mattulwan/puyo_simulator/"
            ' A relative sub URL: every mode resolves to the base URL followed by this file name.
            .EditURL = "index.html"
            .SimuURL = "index.html"
            .ViewURL = "index.html"
            .NazoURL = "index.html"
            .DataType = EDataType.Mattulwan
            .Delimiter = "?"
        End With

        Return site
    End Function

    Public Shared Function DefaultV61aqPuyopuyoNet() As CPuyoSimuSite
        Dim site As CPuyoSimuSite = New CPuyoSimuSite

        With site
            .Title = "v61aq.puyopuyo.net"
            .URL = "http://v61aq.puyopuyo.net/js/rs/rs.html"
            .EditURL = ""
            .SimuURL = ""
            .ViewURL = ""
            .NazoURL = ""
            .DataType = EDataType.V61aqPuyopuyoNet
            .Delimiter = "??"
        End With

        Return site
    End Function

    ''' <summary>
    ''' ファイルから
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Public Sub LoadFile(ByVal filePath As String)
        Dim success As Boolean

        ' Keys are applied only while success is True. That runs from a line equal to the section
        ' header until the next line starting with a bracket, and lines before any header are
        ' ignored.
        success = False
        Dim dataText As String = CFileText.OpenTextFile(filePath)
        Using stream As New StringReader(dataText)
            Do While stream.Peek() >= 0
                Dim data As String
                data = stream.ReadLine()
                ' 空白を消す
                data = data.TrimStart()

                ' セクションの検索
                If data.Length > 0 AndAlso data.Substring(0, 1) = "[" Then
                    If data = SECTION_NAME Then
                        success = True
                    Else
                        success = False
                    End If
                ElseIf success Then
                    ' 目的のセクションを探す
                    Dim str() As String = Split(data, "=", 2)
                    If str.Length >= 2 Then
                        Dim value As String
                        Dim name As String
                        value = str(1)
                        name = str(0)

                        ' Names are compared exactly and unknown names are ignored.
                        Select Case name
                            Case NAME_TITLE
                                Title = value
                            Case NAME_URL
                                URL = value
                            Case NAME_EDIT_URL
                                EditURL = value
                            Case NAME_SIMU_URL
                                SimuURL = value
                            Case NAME_VIEW_URL
                                ViewURL = value
                            Case NAME_NAZO_URL
                                NazoURL = value
                            Case NAME_DATA_TYPE
                                Try
                                    ' Val reads the leading number, giving 0 (NoData) for text
                                    ' that does not start with digits, and a number CInt cannot
                                    ' hold throws into the Catch. CType does not check the range,
                                    ' so 9, for example, is stored as 9 and GetURL then adds no
                                    ' data.
                                    DataType = CType(CInt(Val(value)), EDataType)
                                Catch ex As Exception
                                    DataType = EDataType.NoData
                                End Try
                            Case NAME_DELIMITER
                                Delimiter = value
                            Case Else
                        End Select
                    End If
                End If
            Loop
        End Using
    End Sub

    ''' <summary>
    ''' ファイルへ保存
    ''' </summary>
    ''' <param name="filePath"></param>
    ''' <remarks></remarks>
    Public Sub SaveFile(ByVal filePath As String)
        Dim str As String
        str = "{0}={1}"
        ' False means overwrite: after saving, the file holds only this one section, in UTF-8.
        Using writer As New StreamWriter(filePath, False, System.Text.Encoding.UTF8)
            writer.WriteLine(SECTION_NAME)
            writer.WriteLine(String.Format(str, NAME_TITLE, Title))
            writer.WriteLine(String.Format(str, NAME_URL, URL))
            writer.WriteLine(String.Format(str, NAME_EDIT_URL, EditURL))
            writer.WriteLine(String.Format(str, NAME_SIMU_URL, SimuURL))
            writer.WriteLine(String.Format(str, NAME_VIEW_URL, ViewURL))
            writer.WriteLine(String.Format(str, NAME_NAZO_URL, NazoURL))
            ' Written as the integer so that LoadFile's Val conversion reads it back; IpsKarouJp
            ' is written as 2, for example.
            writer.WriteLine(String.Format(str, NAME_DATA_TYPE, CInt(DataType)))
            writer.WriteLine(String.Format(str, NAME_DELIMITER, Delimiter))
        End Using
    End Sub
End Class

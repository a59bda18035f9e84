' Builds a Twitter intent link that pre-fills a post with a fixed hashtag, the caller's text, and
' the simulator link from CUrlIpsKarouJp.
Imports System.Web.HttpUtility

''' <summary>
''' Twitterに投稿するための小さなクラス
''' </summary>
''' <remarks></remarks>
Public Class CTwitter
    Private Const BASE_URL As String = "https://twitter.com/intent/tweet"

    Public Shared Function CreateTweetURL(ByVal simuData As PuyoSet.CSimuData, ByVal text As String) As String
        Dim url As String = BASE_URL
        ' The link is URL-encoded and sent twice, as original_referer and as url.
        Dim pureURL As String = CUrlIpsKarouJp.EncodeURL(simuData, App.Config.Safety.WebOrderCountMax)

        url &= String.Format("?hashtags={0}", "PuyoSimu")
        url &= String.Format("&original_referer={0}", UrlEncode(pureURL))
        url &= String.Format("&text={0}", UrlEncode(text))
        url &= String.Format("&tw_p={0}", "tweetbutton")
        url &= String.Format("&url={0}", UrlEncode(pureURL))

        Return url
    End Function
End Class

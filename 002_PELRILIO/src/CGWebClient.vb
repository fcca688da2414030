' A WebClient that applies a stored cookie container, user agent and timeout to every request it
' creates, so cookies set by one response are sent with later requests from the same instance.
Imports System.Net

Public Class CGWebClient
    Inherits WebClient

    Private cookieContainerprv As New CookieContainer
    Private userAgentprv As String = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; SLCC1; .NET CLR 2.0.50727; .NET CLR 3.0.04506)"
    ''' <summary>
    ''' A timeout of -1 means requests have no time limit.
    ''' </summary>
    Private timeoutprv As Integer = -1

    Public Property CookieContainer() As CookieContainer
        Get
            Return cookieContainerprv
        End Get
        Set(ByVal value As CookieContainer)
            cookieContainerprv = value
        End Set
    End Property

    Public Property UserAgent() As String
        Get
            Return userAgentprv
        End Get
        Set(ByVal value As String)
            userAgentprv = value
        End Set
    End Property

    Public Property Timeout() As Integer
        Get
            Return timeoutprv
        End Get
        Set(ByVal value As Integer)
            timeoutprv = value
        End Set
    End Property

    Protected Overrides Function GetWebRequest(ByVal Address As System.Uri) As System.Net.WebRequest
        ' The base request is treated as an HttpWebRequest, so addresses must use HTTP or HTTPS.
        Dim CGWebRequest As HttpWebRequest = MyBase.GetWebRequest(Address)
        ' Every request shares this one container, which keeps session cookies across calls.
        CGWebRequest.CookieContainer = cookieContainerprv
        CGWebRequest.UserAgent = userAgentprv
        CGWebRequest.Timeout = timeoutprv
        Return CGWebRequest
    End Function

End Class

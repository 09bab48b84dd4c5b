' Stand-in for the maker's REST client settings: the web API base address and the user sent with each call.
Namespace TELTANORNetRestClients.Globals

    Public Class GlobalAPICalls
        Friend Shared BaseUrl As String = ""
        Friend Shared UserName As String = ""

        ''' <summary>Throws UriFormatException on an address that is not an absolute URL.</summary>
        Public Shared Sub SetBaseUrl(ByVal url As String, ByVal user As String)
            BaseUrl = New Uri(url).AbsoluteUri
            UserName = user
        End Sub
    End Class
End Namespace

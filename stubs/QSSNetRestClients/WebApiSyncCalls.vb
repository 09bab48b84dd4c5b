' Stand-in for the QSS REST client's synchronous calls: the TELTANORNetRestClients calls under the QSS name.
Namespace QSSNetRestClients

    Public Class WebApiSyncCalls(Of T As Class)
        Inherits TELTANORNetRestClients.WebApiSyncCalls(Of T)
    End Class
End Namespace

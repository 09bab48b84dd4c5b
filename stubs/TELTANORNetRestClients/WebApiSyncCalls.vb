' Stand-in for the maker's synchronous REST calls: each call goes by its URL (base address + path + query)
' to the stand-in web API on this machine (StandIn.WebApi), in-process instead of over HTTP.
Imports System.Globalization
Imports System.Reflection
Imports Newtonsoft.Json

Namespace TELTANORNetRestClients

    Public Class WebApiSyncCalls(Of T As Class)

        ''' <summary>GET path?query, the query string made from the query DTO's properties that are set.</summary>
        Public Function GetRecordFromQuery(ByVal path As String, ByRef result As T, ByRef message As String, ByVal query As Object) As Boolean
            Dim lstParams As New List(Of String)
            For Each pi As PropertyInfo In query.GetType.GetProperties
                Dim value As Object = pi.GetValue(query, Nothing)
                If value Is Nothing Then Continue For
                Dim strValue As String = If(TypeOf value Is Date, CDate(value).ToString("s"), Convert.ToString(value, CultureInfo.InvariantCulture))
                lstParams.Add(Uri.EscapeDataString(pi.Name) & "=" & Uri.EscapeDataString(strValue))
            Next
            Return CallApi("GET", path & "?" & String.Join("&", lstParams), Nothing, result, message)
        End Function

        ''' <summary>PUT path with the record as JSON (unset fields left out); on True, result is the stored record.</summary>
        Public Function UpDateSingleRecord(Of TSend)(ByVal path As String, ByRef result As T, ByRef message As String, ByVal record As TSend) As Boolean
            Dim body As String = JsonConvert.SerializeObject(record, New JsonSerializerSettings With {.NullValueHandling = NullValueHandling.Ignore})
            Return CallApi("PUT", path, body, result, message)
        End Function

        Private Function CallApi(ByVal method As String, ByVal pathAndQuery As String, ByVal body As String, ByRef result As T, ByRef message As String) As Boolean
            If Globals.GlobalAPICalls.BaseUrl = "" Then
                message = "The web API address has not been set."
                Return False
            End If
            Dim answer As Object = Nothing
            Dim url As New Uri(Globals.GlobalAPICalls.BaseUrl.TrimEnd("/"c) & pathAndQuery)
            If Not StandIn.WebApi.Send(method, url, Globals.GlobalAPICalls.UserName, body, answer, message) Then Return False
            If TryCast(answer, T) Is Nothing Then
                message = "The web API answered " & answer.GetType.Name & ", not " & GetType(T).Name & "."
                Return False
            End If
            result = DirectCast(answer, T)
            Return True
        End Function
    End Class
End Namespace

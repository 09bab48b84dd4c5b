' Stand-in for the XPIR web API on this machine. It answers the REST client's calls by URL path and keeps
' the records as JSON arrays, one file a record type (XPIRHDR, XPIRA, XPIRB, XPIRC, XPIRD .json), in the
' folder named by the setting "WebApiDataFolder", seeded from ServerSeed beside the program the first time.
Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports TELTANORNetRestClients.DTO.HRSPay.Talrabex

Namespace StandIn

    Public Class WebApi
        Private Shared _DataFolder As String

        Public Shared Property DataFolder As String
            Get
                If _DataFolder Is Nothing Then
                    Dim folder As String = Path.GetFullPath(If(ConfigurationManager.AppSettings("WebApiDataFolder"), "WebApiData"))
                    Dim seed As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServerSeed")
                    Directory.CreateDirectory(folder)
                    If Directory.Exists(seed) Then
                        For Each f As String In Directory.GetFiles(seed, "XPIR*.json")
                            Dim target As String = Path.Combine(folder, Path.GetFileName(f))
                            If Not File.Exists(target) Then File.Copy(f, target)
                        Next
                    End If
                    _DataFolder = folder
                End If
                Return _DataFolder
            End Get
            Set(ByVal value As String)
                _DataFolder = value
            End Set
        End Property

        ''' <summary>Answers one call: True with the answer DTO, or False with the error text.</summary>
        Public Shared Function Send(ByVal method As String, ByVal url As Uri, ByVal userName As String, ByVal body As String, ByRef answer As Object, ByRef message As String) As Boolean
            If Not (url.IsLoopback OrElse String.Equals(url.Host, Environment.MachineName, StringComparison.OrdinalIgnoreCase)) Then
                message = "Unable to connect to the remote server " & url.Host
                Return False
            End If
            Dim segments() As String = url.AbsolutePath.Trim("/"c).Split("/"c)
            Dim route As String = method & " " & If(segments.Length < 2, "", segments(segments.Length - 2) & "/" & segments(segments.Length - 1))
            Try
                Select Case route.ToUpperInvariant
                    Case "GET XPIR/GETXPIRRECS"
                        Return GetXPIRRecs(ParseQuery(url.Query), answer, message)
                    Case "PUT XPIR/UPDATEXPIRA"
                        Return Update("XPIRA", {"DiNo", "Ssn", "Id", "YrNo", "WrNo"}, body, userName, GetType(ReturnXPIRARecsDTO), answer, message)
                    Case "PUT XPIR/UPDATEXPIRB"
                        Return Update("XPIRB", {"DiNo", "Ssn", "Id", "YrNo", "WrNo", "SeqNo", "DSeqNo"}, body, userName, GetType(ReturnXPIRBRecsDTO), answer, message)
                    Case "PUT XPIR/UPDATEXPIRC"
                        Return Update("XPIRC", {"DiNo", "Ssn", "Id", "YrNo", "WrNo", "SeqNo"}, body, userName, GetType(ReturnXPIRCRecsDTO), answer, message)
                    Case "PUT XPIR/UPDATEXPIRD"
                        Return Update("XPIRD", {"DiNo", "Ssn", "Id", "YrNo", "WrNo", "SeqNo"}, body, userName, GetType(ReturnXPIRDRecsDTO), answer, message)
                End Select
            Catch ex As Exception
                message = "400 Bad Request: " & ex.Message
                Return False
            End Try
            message = "404 Not Found: " & method & " " & url.AbsolutePath
            Return False
        End Function

        ''' <summary>The employee's records under the district's headers paid in the date range, or else in the year range.</summary>
        Private Shared Function GetXPIRRecs(ByVal query As Dictionary(Of String, String), ByRef answer As Object, ByRef message As String) As Boolean
            If Not (query.ContainsKey("Ssn") AndAlso query.ContainsKey("DiNo")) Then
                message = "400 Bad Request: Ssn and DiNo are required"
                Return False
            End If
            Dim intSsn As Integer = CInt(query("Ssn"))
            Dim intDiNo As Integer = CInt(query("DiNo"))
            Dim lstHdr As New List(Of JObject)
            For Each hdr As JObject In Load("XPIRHDR")
                If hdr.Value(Of Integer)("DiNo") <> intDiNo Then Continue For
                If query.ContainsKey("DatePaidFrom") Then
                    Dim dtFrom As Date = Date.Parse(query("DatePaidFrom"), CultureInfo.InvariantCulture).Date
                    Dim dtTo As Date = If(query.ContainsKey("DatePaidTo"), Date.Parse(query("DatePaidTo"), CultureInfo.InvariantCulture).Date, dtFrom)
                    Dim dtPaid As Date = hdr.Value(Of Date)("DatePaid").Date
                    If dtPaid < dtFrom OrElse dtPaid > dtTo Then Continue For
                End If
                If query.ContainsKey("YrNoFrom") Then
                    Dim intFrom As Integer = CInt(query("YrNoFrom"))
                    Dim intTo As Integer = If(query.ContainsKey("YrNoTo"), CInt(query("YrNoTo")), intFrom)
                    Dim intYrNo As Integer = hdr.Value(Of Integer)("YrNo")
                    If intYrNo < intFrom OrElse intYrNo > intTo Then Continue For
                End If
                lstHdr.Add(hdr)
            Next
            Dim result As New ReturnXPIRRecsDTO
            For Each hdr As JObject In lstHdr
                result.returnXPIRHdrRecsDTO.Add(hdr.ToObject(Of ReturnXPIRHdrRecsDTO))
            Next
            AddDetails("XPIRA", lstHdr, intDiNo, intSsn, result.returnXPIRARecsDTOs)
            AddDetails("XPIRB", lstHdr, intDiNo, intSsn, result.returnXPIRBRecsDTOs)
            AddDetails("XPIRC", lstHdr, intDiNo, intSsn, result.returnXPIRCRecsDTOs)
            AddDetails("XPIRD", lstHdr, intDiNo, intSsn, result.returnXPIRDRecsDTOs)
            answer = result
            Return True
        End Function

        Private Shared Sub AddDetails(Of TDto)(ByVal table As String, ByVal headers As List(Of JObject), ByVal diNo As Integer, ByVal ssn As Integer, ByVal target As List(Of TDto))
            For Each rec As JObject In Load(table)
                If rec.Value(Of Integer)("DiNo") = diNo AndAlso rec.Value(Of Integer)("Ssn") = ssn AndAlso
                   headers.Exists(Function(h) h.Value(Of Integer)("Id") = rec.Value(Of Integer)("Id") AndAlso h.Value(Of Integer)("YrNo") = rec.Value(Of Integer)("YrNo")) Then
                    target.Add(rec.ToObject(Of TDto))
                End If
            Next
        End Sub

        ''' <summary>Replaces the stored record that has the sent record's key with the sent fields, stamps it, and answers it.</summary>
        Private Shared Function Update(ByVal table As String, ByVal keys() As String, ByVal body As String, ByVal userName As String, ByVal dtoType As Type, ByRef answer As Object, ByRef message As String) As Boolean
            Dim sent As JObject = JObject.Parse(body)
            Dim records As JArray = Load(table)
            For Each rec As JObject In records
                If Array.TrueForAll(keys, Function(k) JToken.DeepEquals(rec(k), sent(k))) Then
                    rec.Merge(sent)
                    rec("AuditId") = userName
                    rec("AuditDateTime") = Date.Now
                    File.WriteAllText(Path.Combine(DataFolder, table & ".json"), records.ToString)
                    answer = rec.ToObject(dtoType)
                    Return True
                End If
            Next
            message = "404 Not Found: no " & table & " record " & String.Join("/", Array.ConvertAll(keys, Function(k) k & " " & CStr(sent(k))))
            Return False
        End Function

        Private Shared Function Load(ByVal table As String) As JArray
            Dim f As String = Path.Combine(DataFolder, table & ".json")
            Return If(File.Exists(f), JArray.Parse(File.ReadAllText(f)), New JArray)
        End Function

        Private Shared Function ParseQuery(ByVal query As String) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each pair As String In query.TrimStart("?"c).Split("&"c)
                Dim i As Integer = pair.IndexOf("="c)
                If i > 0 Then result(Uri.UnescapeDataString(pair.Substring(0, i))) = Uri.UnescapeDataString(pair.Substring(i + 1))
            Next
            Return result
        End Function
    End Class
End Namespace

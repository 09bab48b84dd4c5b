Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS

' Stand-in server: the retirement commands whose message is more than a key or one record -
' the retiree master lines of an employee saved as a set (HRCART 04/04), the retirement comments
' of a comment type (HRCART 03/14, 04/08), a new active retirement name (HRCART 04/02), the delete
' of an employee's retirement records (HRCART 07/07) and the STRS/PERS rates of a district range
' (HRPPMN 18/04, 18/05).
Namespace StandIn

    Public Class RetirementCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRCART.04.04", AddressOf UpdateMasterPERS)
            server.AddCommand("HRCART.03.14", AddressOf GetComments)
            server.AddCommand("HRCART.04.08", AddressOf UpdateComments)
            server.AddCommand("HRCART.04.02", AddressOf UpdateRetMaster)
            server.AddCommand("HRCART.07.07", AddressOf DeleteRetireRecs)
            server.AddCommand("HRPPMN.18.04", AddressOf GetRates)
            server.AddCommand("HRPPMN.18.05", AddressOf GetRates)
        End Sub

        ''' <summary>ssn9, count3, 20 spaces, then count x (update type1 + D_MASTER_PERS): the employee's lines become these.</summary>
        Private Function UpdateMasterPERS(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim ssn As String = Left(msg, 9), count As Integer = CInt(Mid(msg, 10, 3))
            Dim size As Integer = D_MASTER_PERS.GetSize(server.ServerDataType) + 1
            Dim t As List(Of String) = server.Table("D_MASTER_PERS")
            t.RemoveAll(Function(r) r.StartsWith(ssn))
            For i As Integer = 0 To count - 1
                t.Add(Mid(msg, 33 + i * size + 1, size - 1))
            Next
            server.SaveTable("D_MASTER_PERS")
            Return server.Done(command, "03", "")
        End Function

        ' RCA_COMMENTS: district3 ssn9 count2 type2 flags18, then 65 lines of type2 comment50 date8 seq2;
        ' one record a comment type. A blank type stands for all of the employee's types in one record.
        Private Const HEADER As Integer = 34, LINE As Integer = 62

        ''' <summary>district3 ssn9 type2: the record of that type (blank type: all lines of all types).</summary>
        Private Function GetComments(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim key As String = Left(command.Message, 12), type As String = Mid(command.Message, 13, 2)
            Dim recs As List(Of String) = server.Table("RCA_COMMENTS").Where(Function(r) r.StartsWith(key) AndAlso (type.Trim = "" OrElse Mid(r, 15, 2) = type)).ToList()
            If type.Trim = "" AndAlso recs.Count > 0 Then
                Dim lines As List(Of String) = recs.SelectMany(Function(r) Enumerable.Range(0, CInt(Mid(r, 13, 2))).Select(Function(i) Mid(r, HEADER + i * LINE + 1, LINE))).Take(65).ToList()
                recs = New List(Of String) From {(key & lines.Count.ToString("00") & "  " & Mid(recs(0), 17, 18) & String.Concat(lines)).PadRight(HEADER + 65 * LINE)}
            End If
            Return server.Records(command, recs)
        End Function

        ''' <summary>The record replaces the one of its type (blank type: its lines replace all types, by line type); no lines, no record.</summary>
        Private Function UpdateComments(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim rec As String = command.Message.PadRight(HEADER + 65 * LINE), key As String = Left(rec, 12), type As String = Mid(rec, 15, 2)
            Dim t As List(Of String) = server.Table("RCA_COMMENTS")
            t.RemoveAll(Function(r) Left(r, 12) = key AndAlso (type.Trim = "" OrElse Mid(r, 15, 2) = type))
            Dim lines = Enumerable.Range(0, CInt(Mid(rec, 13, 2))).Select(Function(i) Mid(rec, HEADER + i * LINE + 1, LINE))
            For Each g In lines.GroupBy(Function(l) If(type.Trim = "", Left(l, 2), type))
                t.Add((key & g.Count.ToString("00") & g.Key & Mid(rec, 17, 18) & String.Concat(g)).PadRight(HEADER + 65 * LINE))
            Next
            server.SaveTable("RCA_COMMENTS")
            Return server.Done(command, "03", "")
        End Function

        ''' <summary>district3 ssn9, 20 spaces, D_RET_MASTER: the new active name; the employee's earlier active names become inactive.</summary>
        Private Function UpdateRetMaster(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim rec As D_RET_MASTER = New D_RET_MASTER(Nothing).FromString(Mid(command.Message, 33), server.ServerDataType)
            rec.DrmDiNo = Left(command.Message, 3)
            rec.DrmSsn = Mid(command.Message, 4, 9)
            rec.DrmStatus = "A"
            rec.DrmAuditDate = Date.Today
            Dim t As List(Of String) = server.Table("D_RET_MASTER")
            For i As Integer = 0 To t.Count - 1
                If Left(t(i), 12) = rec.DrmSsn & rec.DrmDiNo AndAlso Mid(t(i), 33, 1) = "A" Then t(i) = Left(t(i), 32) & "I" & Mid(t(i), 34)
            Next
            t.Add(rec.AsString(server.ServerDataType))
            server.SaveTable("D_RET_MASTER")
            Return server.Done(command, "03", "")
        End Function

        ''' <summary>district3 (blank: all districts) ssn9: removes the employee's retirement records, one reply line a table.</summary>
        Private Function DeleteRetireRecs(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim dist As String = Left(command.Message, 3).Trim, ssn As String = Mid(command.Message, 4, 9)
            Dim lines As New List(Of String)
            ' table, where its SSN and district start (1-based)
            For Each t As Tuple(Of String, Integer, Integer) In {Tuple.Create("D_MASTER_PERS", 1, 11), Tuple.Create("D_RET_MASTER", 1, 10), Tuple.Create("RCA_COMMENTS", 4, 1)}
                Dim n As Integer = server.Table(t.Item1).RemoveAll(Function(r) Mid(r, t.Item2, 9) = ssn AndAlso (dist = "" OrElse Mid(r, t.Item3, 3) = dist))
                server.SaveTable(t.Item1)
                lines.Add((t.Item1 & ": " & n & " record(s) deleted").PadRight(40))
            Next
            Return New List(Of HRServer.Reply) From {New HRServer.Reply(command.CMD, command.OPT, "02", String.Concat(lines), 40, lines.Count), New HRServer.Reply(command.CMD, command.OPT, "03", "")}
        End Function

        ''' <summary>from district3 to district3 (PERS: from group2 to group2, blank: all): the rates in that range.</summary>
        Private Function GetRates(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim pers As Boolean = command.OPT = "05"
            Dim fromGroup As String = Mid(msg, 7, 2), toGroup As String = Mid(msg, 9, 2)
            Return server.Records(command, server.Table(If(pers, "PERS_RATES", "STRS_RATES")).Where(Function(r) _
                String.CompareOrdinal(Left(r, 3), Left(msg, 3)) >= 0 AndAlso String.CompareOrdinal(Left(r, 3), Mid(msg, 4, 3)) <= 0 AndAlso
                (Not pers OrElse fromGroup.Trim = "" OrElse (String.CompareOrdinal(Mid(r, 14, 2), fromGroup) >= 0 AndAlso String.CompareOrdinal(Mid(r, 14, 2), toGroup) <= 0))).ToList())
        End Function
    End Class
End Namespace

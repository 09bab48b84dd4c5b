' Stand-in for the HR server's batch-job scheduler (HRJOBS 03.01, a report request on the job socket): it
' cannot run the job, so it numbers it, keeps it in the job log JOBLOG (job number(10), submit time(14),
' stream file(8), request) and returns the job script built from the request.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Namespace StandIn

    Public Class JobCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRJOBS.03.01", AddressOf SubmitJob)
        End Sub

        ''' <summary>03/00 status 03: the job number (blank when the request names no stream file);
        ''' 03/01 status 01, 02 (the script, lines of 72 characters on MPE, else 128), 03 (end).</summary>
        Private Function SubmitJob(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim at As Integer = msg.IndexOf(".!PJSCH")
            If at < 1 Then Return New List(Of HRServer.Reply) From {New HRServer.Reply("03", "00", "03", Space(10))}
            Dim stream As String = msg.Substring(0, at).Split(" "c).Last
            stream = Right(stream, 8)
            Dim log As List(Of String) = server.Table("JOBLOG")
            Dim jobNo As String = "#J" & (1001 + log.Count).ToString
            server.Store("JOBLOG", jobNo.PadRight(10) & Now.ToString("yyyyMMddHHmmss") & stream.PadRight(8) & msg, 10)

            Dim width As Integer = If(server.ServerDataType = "MPE", 72, 128)
            Dim script As New List(Of String) From {"!JOB " & stream & "," & jobNo}
            For i As Integer = 0 To msg.Length - 1 Step width
                script.Add(msg.Substring(i, Math.Min(width, msg.Length - i)))
            Next
            script.Add("!EOJ")
            Dim text As String = String.Concat(script.Select(Function(l) l.PadRight(width)))
            Return New List(Of HRServer.Reply) From {
                New HRServer.Reply("03", "00", "03", jobNo.PadRight(10)),
                New HRServer.Reply("03", "01", "01", ""),
                New HRServer.Reply("03", "01", "02", text, width, script.Count),
                New HRServer.Reply("03", "01", "03", "")}
        End Function
    End Class
End Namespace

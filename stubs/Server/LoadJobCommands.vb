Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in server: the PERS/STRS payroll-load and report-job commands. The payroll files on hand are
' table PAYFILES (one file ID a line); loaded files are logged in LOADLOG (name10 process20 audit8
' date10 time5 rfu20, the program's LoggedFiles layout); submitted jobs are numbered and kept in the job
' log JOBLOG (job number10, submit time14, stream file8, request), as the report jobs are.
Namespace StandIn

    Public Class LoadJobCommands
        Implements IServerCommands

        Private Const SCRIPT_WIDTH As Integer = 80

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRE.HRCART.07.02", AddressOf CheckPayrollFiles)
            server.AddCommand("HR01.HRCART.07.04", AddressOf CheckLoggedFiles)
            server.AddCommand("HR01.HRCART.07.03", AddressOf LogFiles)
            server.AddCommand("HR01.HRXSUB.12.08", AddressOf LoadHistory)
            server.AddCommand("HRE.HRCART.02.01", AddressOf SubmitJob)
        End Sub

        ''' <summary>count2 + n*(name10 status1) -> one record: count2 + 50*(name10 flag1), flag Y when the file is on hand.</summary>
        Private Function CheckPayrollFiles(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim n As Integer = CInt(Val(Left(msg, 2)))
            Dim files As List(Of String) = server.Table("PAYFILES").Select(Function(l) l.Trim).ToList()
            Dim sb As New System.Text.StringBuilder(Left(msg, 2))
            For i As Integer = 0 To n - 1
                Dim name As String = Mid(msg, 3 + i * 11, 10)
                sb.Append(name.PadRight(10)).Append(If(files.Contains(name.Trim), "Y", "N"))
            Next
            Return server.Records(command, New List(Of String) From {sb.ToString.PadRight(552)})
        End Function

        ''' <summary>The files of the list (retsys1 count2 + n*name10) logged before for the same system.</summary>
        Private Function CheckLoggedFiles(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim names As List(Of String) = LogNames(command.Message)
            Dim process As String = ProcessName(command.Message)
            Return server.Records(command, server.Table("LOADLOG").Where(Function(r) names.Contains(Left(r, 10).Trim) AndAlso Mid(r, 11, 20).Trim = process).ToList())
        End Function

        Private Function LogFiles(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim user As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
            For Each name As String In LogNames(command.Message)
                server.Table("LOADLOG").Add(name.PadRight(10) & ProcessName(command.Message).PadRight(20) & Left(user.PadRight(8), 8) &
                                            Now.ToString("MM/dd/yyyy") & Now.ToString("HH:mm") & Space(20))
            Next
            server.SaveTable("LOADLOG")
            Return server.Done(command, "03", "")
        End Function

        ''' <summary>"PA" from8 to8 Y/N: the logged file IDs (without PA) in the range of IDs, or of dates (CCYYMMDD of an MMDDYYYY ID) on Y.</summary>
        Private Function LoadHistory(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim first As String = Mid(msg, 3, 8).Trim, last As String = Mid(msg, 11, 8).Trim
            Dim byDate As Boolean = Mid(msg, 19, 1) = "Y"
            Dim ids As New List(Of String)
            For Each r As String In server.Table("LOADLOG")
                Dim id As String = Left(r, 10).Trim
                If id.StartsWith("PA") Then id = id.Substring(2)
                Dim v As String = If(byDate AndAlso id.Length = 8, Mid(id, 5, 4) & Left(id, 4), id)
                If Not ids.Contains(id) AndAlso Val(v) >= Val(first) AndAlso Val(v) <= Val(last) Then ids.Add(id)
            Next
            Return server.Records(command, ids)
        End Function

        ''' <summary>
        ''' district3 year4 site4 stream30 + job parameters: numbers the job, keeps it in JOBLOG and
        ''' replies the job script, "03" with the job number.
        ''' </summary>
        Private Function SubmitJob(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim stream As String = Mid(msg, 12, 30).Trim
            If stream = "" Then Return server.Done(command, "04", "No stream file given")
            Dim user As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName
            Dim jobNumber As String = "#J" & (1001 + server.Table("JOBLOG").Count).ToString
            server.Store("JOBLOG", jobNumber.PadRight(10) & Now.ToString("yyyyMMddHHmmss") & Left(stream, 8).PadRight(8) & msg, 10)
            Dim script As New List(Of String) From {
                "!JOB " & Split(stream, ".")(0).ToUpper & "," & user & ".HR;OUTCLASS=,1",
                "!COMMENT " & jobNumber & " submitted " & Now.ToString("MM/dd/yyyy HH:mm:ss"),
                "!SETVAR DISTRICT """ & Left(msg, 3) & """",
                "!SETVAR YEAR """ & Mid(msg, 4, 4) & """",
                "!SETVAR SITE """ & Mid(msg, 8, 4) & """"}
            Dim parms As String = Mid(msg, 42).TrimEnd
            For i As Integer = 0 To parms.Length - 1 Step 50
                script.Add("!SETVAR PARM" & (i \ 50 + 1).ToString("00") & " """ & Mid(parms, i + 1, 50) & """")
            Next
            script.Add("!STREAM " & stream)
            script.Add("!EOJ")
            Dim replies As List(Of HRServer.Reply) = script.Select(Function(l) New HRServer.Reply(command.CMD, command.OPT, "02", l.PadRight(SCRIPT_WIDTH), SCRIPT_WIDTH, 1)).ToList()
            replies.Add(New HRServer.Reply(command.CMD, command.OPT, "03", jobNumber, SCRIPT_WIDTH, script.Count))
            Return replies
        End Function

        ''' <summary>The names of a log message: retsys1 count2 + n*name10.</summary>
        Private Shared Function LogNames(ByVal msg As String) As List(Of String)
            Dim names As New List(Of String)
            For i As Integer = 0 To CInt(Val(Mid(msg, 2, 2))) - 1
                names.Add(Mid(msg, 4 + i * 10, 10).Trim)
            Next
            Return names
        End Function

        Private Shared Function ProcessName(ByVal msg As String) As String
            Return If(Left(msg, 1) = "1", "STRS LOAD", "PERS LOAD")
        End Function
    End Class
End Namespace

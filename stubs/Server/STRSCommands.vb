Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in server: the STRS commands that are more than a plain read. STRS transactions (D_STRS_TRANS)
' saved for a period, the CalSTRS ID cross reference (D_STRS_ID_XREF) saved, deleted and found by ID,
' an employee's appointments (D_PERS_APPT) in every district, and the F496 import: its file layout
' (table F496META, the FT/FF/FH lines the program reads), the check of each line and its posting.
Namespace StandIn

    Public Class STRSCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRCART.04.24", AddressOf UpdateSTRSTrans)
            server.AddCommand("HRCART.04.23", AddressOf UpdateIDXref)
            server.AddCommand("HRCART.03.25", AddressOf GetIDXrefByID)
            server.AddCommand("HRCART.03.10", AddressOf GetAppts)
            server.AddCommand("HRCART.12.01", AddressOf GetImportLayout)
            server.AddCommand("HRCART.12.03", AddressOf CheckOrPostImport)
            server.AddCommand("HRCART.04.10", AddressOf UpdatePeriod)
        End Sub

        Private Shared Function Stamp() As String
            Return Left(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName.PadRight(4), 4) & Now.ToString("yyyyMMdd") & Now.ToString("HHmmss00")
        End Function

        ''' <summary>
        ''' header (district3 ssn9 year4 month2 count3, 20 spaces) + records: each, filed under the
        ''' header's employee and period, replaces the one of the same sequence; a sequence 0 takes the
        ''' period's next number.
        ''' </summary>
        Private Function UpdateSTRSTrans(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim size As Integer = TELTANORSystem.Databases.RETSYS.D_STRS_TRANS.GetSize()
            Dim owner As String = Left(msg, 12)
            Dim t As List(Of String) = server.Table("D_STRS_TRANS")
            For i As Integer = 0 To CInt(Val(Mid(msg, 19, 3))) - 1
                Dim rec As String = (owner & "0" & Mid(msg, 15, 4) & Mid(msg, 42 + i * size + 17, size - 17)).PadRight(size)
                Dim period As String = Mid(rec, 14, 4)
                If Val(Mid(rec, 18, 4)) = 0 Then
                    Dim last As Integer = t.Where(Function(r) Left(r, 12) = owner AndAlso Mid(r, 14, 4) = period).Select(Function(r) CInt(Val(Mid(r, 18, 4)))).DefaultIfEmpty(0).Max()
                    rec = Left(rec, 17) & (last + 1).ToString("0000") & Mid(rec, 22)
                End If
                server.Store("D_STRS_TRANS", Left(rec, size - 20) & Stamp(), 21)
            Next
            Return server.Done(command, "03", "")
        End Function

        ''' <summary>
        ''' A reporting period's control record (M_TRANS_CTL): filed under its full year, dated by its
        ''' new status (opened, closed or reopened today) and stamped.
        ''' </summary>
        Private Function UpdatePeriod(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim r As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL = New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL(Nothing).FromString(command.Message)
            Dim y As String = Trim(r.MtcRepYear)
            If Val(r.MtcRetSystem) = 0 OrElse Val(r.MtcRepMonth) = 0 OrElse Not IsNumeric(y) Then Return server.Done(command, "04", "Reporting period not given")
            r.MtcRepYear = If(y.Length = 4, y, (2000 + CInt(y)).ToString)
            r.MtcRepMonth = CInt(r.MtcRepMonth).ToString("00")
            Select Case Trim(r.MtcStatus)
                Case "O" : r.MtcDateOpened = Today
                Case "C" : r.MtcDateClosed = Today
                Case "R" : r.MtcDateReopened = Today
            End Select
            r.MtcAuditId = Left(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName, 4)
            r.MtcAuditDate = Today
            r.MtcAuditTime = CInt(Now.ToString("HHmmss00"))
            server.Store("M_TRANS_CTL", r.AsString(), 8)
            Return server.Done(command, "03", "")
        End Function

        ''' <summary>ssn9, 20 spaces, then the record (stamped) or spaces, which delete the SSN's ID.</summary>
        Private Function UpdateIDXref(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim rec As String = Mid(command.Message, 30)
            If rec.Trim = "" Then
                server.Remove("D_STRS_ID_XREF", Left(command.Message, 9))
                Return server.Done(command, "03", "")
            End If
            Dim holder As String = server.Table("D_STRS_ID_XREF").FirstOrDefault(Function(r) Mid(r, 11, 10).Trim = Mid(rec, 11, 10).Trim AndAlso Left(r, 9) <> Left(rec, 9))
            If holder IsNot Nothing Then Return server.Done(command, "04", "STRS ID " & Mid(rec, 11, 10).Trim & " belongs to another employee")
            server.Store("D_STRS_ID_XREF", Left(rec, 20) & Stamp(), 9)
            Return server.Done(command, "03", "")
        End Function

        Private Function GetIDXrefByID(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim id As String = Left(command.Message, 10).Trim
            Return server.Records(command, server.Table("D_STRS_ID_XREF").Where(Function(r) Mid(r, 11, 10).Trim = id).ToList())
        End Function

        ''' <summary>district3 (blank: every district) ssn9: the appointments.</summary>
        Private Function GetAppts(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim di As String = Left(command.Message, 3).Trim
            Dim ssn As String = Mid(command.Message, 4, 9)
            Return server.Records(command, server.Table("D_PERS_APPT").Where(Function(r) Mid(r, 4, 9) = ssn AndAlso (di = "" OrElse Val(Left(r, 3)) = Val(di))).ToList())
        End Function

        Private Function GetImportLayout(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Return server.Records(command, server.Table("F496META").ToList())
        End Function

        ''' <summary>
        ''' "001" district3 yy monthID2 count3 post(Y/N) part1 title30 (65) + the lines. Each line is
        ''' checked by the FF layout of file 001 (N fields digits, DT fields CCYYMMDD dates): the reply is
        ''' one message of count*(ssn9 Y/N message50 ...80), or on Y the lines become STRS transactions
        ''' and the reply is " #J" and a job number.
        ''' </summary>
        Private Function CheckOrPostImport(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim count As Integer = CInt(Val(Mid(msg, 11, 3)))
            If count = 0 Then Return server.Done(command, "04", "No lines sent")
            Dim width As Integer = (msg.Length - 65) \ count
            Dim fields = server.Table("F496META").Where(Function(r) Left(r, 6) = "FF 001").Select(Function(r) New With {.Start = CInt(Val(Mid(r, 8, 4))), .Width = CInt(Val(Mid(r, 13, 4))), .Type = Mid(r, 18, 4).Trim, .Desc = Mid(r, 34, 30).Trim}).ToList()
            Dim results As New System.Text.StringBuilder
            Dim lines As New List(Of String)
            Dim bad As Integer = 0
            For i As Integer = 0 To count - 1
                Dim line As String = Mid(msg, 66 + i * width, width).PadRight(width)
                lines.Add(line)
                Dim fault As String = ""
                For Each f In fields
                    Dim v As String = Mid(line, f.Start, f.Width)
                    Dim d As Date
                    If (f.Type = "N" AndAlso Not v.All(AddressOf Char.IsDigit)) OrElse
                       (f.Type = "DT" AndAlso Not Date.TryParseExact(v, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)) Then
                        fault = "Invalid " & f.Desc
                        Exit For
                    End If
                Next
                If fault <> "" Then bad += 1
                results.Append((Mid(line, 2, 9) & If(fault = "", "Y", "N") & fault.PadRight(50)).PadRight(80))
            Next
            If Mid(msg, 14, 1) <> "Y" Then
                Return New List(Of HRServer.Reply) From {New HRServer.Reply(command.CMD, command.OPT, "02", results.ToString, 80, count), server.Done(command, "03", "")(0)}
            End If
            If bad > 0 Then Return server.Done(command, "04", bad & " line(s) failed the check; nothing was posted")
            Dim di As String = Mid(msg, 4, 3), yy As String = Mid(msg, 7, 2), month As String = Mid(msg, 9, 2)
            For Each line As String In lines
                Dim t As New TELTANORSystem.Databases.RETSYS.D_STRS_TRANS(Nothing) With {
                    .DstDiNo = di, .DstSsn = Mid(line, 2, 9), .DstSsn0 = "0", .DstRepYear = yy, .DstRepMonth = month, .DstSsn02 = "0", .DstSsn2 = Mid(line, 2, 9),
                    .DstStatus = "A", .DstMembCode = Mid(line, 11, 2), .DstRetPayCode = Mid(line, 13, 2), .DstRetContCode = Mid(line, 15, 2),
                    .DstRetGross = CDec(Val(Mid(line, 17, 9))) / 100, .DstRetContAmt = CDec(Val(Mid(line, 26, 9))) / 100,
                    .DstServBeganDate = Date.ParseExact(Mid(line, 35, 8), "yyyyMMdd", Nothing), .DstServEndedDate = Date.ParseExact(Mid(line, 43, 8), "yyyyMMdd", Nothing), .DstWrNo = Mid(line, 51, 8)}
                UpdateSTRSTrans(server, task, New ServerCommandInfo(task, "04", "24", "00", "Y", di & t.DstSsn & "20" & yy & month & "001" & Space(20) & t.AsString()))
            Next
            Dim jobNumber As String = "#J" & (1001 + server.Table("JOBLOG").Count).ToString
            server.Store("JOBLOG", jobNumber.PadRight(10) & Now.ToString("yyyyMMddHHmmss") & "STRSF496" & Left(msg, 45), 10)
            Return server.Done(command, "03", " " & jobNumber)
        End Function
    End Class
End Namespace

Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in server commands of the CART retirement screens whose messages are more than a key or one
' record: control (04.07), substitutes (03.15/04.09), RCA accumulators (03.17/04.10), PERS appointments
' (04.06) and MR-87 transactions (04.11).
Namespace StandIn

    Public Class RetirementControlCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRCART.03.15", AddressOf GetSubstitutes)
            server.AddCommand("HRCART.04.09", Function(s, t, c) ReplaceRows(s, c, "D_RCA_SUBS", 12, 35))
            server.AddCommand("HRCART.03.17", AddressOf GetAccumulators)
            server.AddCommand("HRCART.04.10", Function(s, t, c) ReplaceRows(s, c, "D_RCA_ACCUM", 16, 19))
            server.AddCommand("HRCART.04.06", Function(s, t, c) ReplaceRows(s, c, "D_PERS_APPT", 12, 35))
            server.AddCommand("HRCART.04.11", AddressOf SaveMR87)
            server.AddCommand("HRCART.04.07", Function(s, t, c)
                                                  s.Store("RCACONTROL", Dist3(c.Message), 12)
                                                  Return s.Done(c, "03", "")
                                              End Function)
        End Sub

        ''' <summary>
        ''' Message d3 ssn9; reply one 880-character header (other districts, totals of days/hours/gross
        ''' for this district and all, count) and 100 record slots.
        ''' </summary>
        Private Function GetSubstitutes(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim dist As String = Left(command.Message, 3), ssn As String = Mid(command.Message, 4, 9)
            Dim all As List(Of String) = server.Table("D_RCA_SUBS").Where(Function(r) Mid(r, 4, 9) = ssn).ToList()
            Dim mine As List(Of String) = all.Where(Function(r) Left(r, 3) = dist).ToList()
            If mine.Count = 0 Then Return server.Done(command, "04", "No data found")
            Dim others As String = String.Concat(all.Select(Function(r) Left(r, 3)).Where(Function(d) d <> dist).Distinct().Select(Function(d) d & " "))
            Dim hdr As String = others.PadRight(800) & Totals(mine) & Totals(all) & Space(11) & mine.Count.ToString("000") & Space(20)
            Dim recs As String = String.Concat(mine.Select(Function(r) r.PadRight(StandInRecordSize("D_RCA_SUBS")))).PadRight(100 * StandInRecordSize("D_RCA_SUBS"))
            Return server.Records(command, New List(Of String) From {hdr & recs})
        End Function

        ' Days 6, hours 8, gross 9: units by rate type (D days, else hours) and rate x units.
        Private Shared Function Totals(ByVal recs As List(Of String)) As String
            Dim days, hours, gross As Decimal
            For Each r As String In recs
                Dim rate As Decimal = CDec(Mid(r, 36, 9)) / 100, units As Decimal = CDec(Mid(r, 46, 6)) / 100
                If Mid(r, 45, 1) = "D" Then days += units Else hours += units
                gross += rate * units
            Next
            Return days.ToString("0.00").PadLeft(6) & hours.ToString("0.00").PadLeft(8) & gross.ToString("0.00").PadLeft(9)
        End Function

        ''' <summary>Message ssn9 rs2 ac2: the employee's lines of that RS/AC in every district.</summary>
        Private Function GetAccumulators(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim ssn As String = Left(command.Message, 9), rsac As String = Mid(command.Message, 10, 4)
            Return server.Records(command, server.Table("D_RCA_ACCUM").Where(Function(r) Mid(r, 4, 9) = ssn AndAlso Mid(r, 24, 4) = rsac).ToList())
        End Function

        ''' <summary>
        ''' Replaces the rows whose key matches the message's first keyLength characters (taken at the
        ''' same places in the record: district, SSN and for accumulators RS/AC at 23) with the records
        ''' after the header.
        ''' </summary>
        Private Function ReplaceRows(ByVal server As HRServer, ByVal command As ServerCommandInfo, ByVal table As String, ByVal keyLength As Integer, ByVal headerLength As Integer) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim size As Integer = StandInRecordSize(table)
            Dim key As String = Left(msg, keyLength)
            Dim count As Integer = CInt(Mid(msg, keyLength + 1, 3))
            server.Table(table).RemoveAll(Function(r) RowKey(r, keyLength) = key)
            For i As Integer = 0 To count - 1
                Dim rec As String = Mid(msg, headerLength + 1 + i * size, size)
                If rec.Trim <> "" Then server.Table(table).Add(Dist3(rec))
            Next
            server.SaveTable(table)
            Return server.Done(command, "03", "")
        End Function

        ''' <summary>
        ''' Message count4 + n x (D_MR87_TRANS + flag A/C/D + 1 space): the sent records replace the
        ''' employee's unreported (status not R) records; flag D drops one.
        ''' </summary>
        Private Function SaveMR87(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim size As Integer = TELTANORSystem.Databases.RETSYS.D_MR87_TRANS.GetSize()
            Dim count As Integer = CInt(Left(command.Message, 4))
            For i As Integer = 0 To count - 1
                Dim item As String = Dist3(Mid(command.Message, 5 + i * (size + 2), size + 2))
                If i = 0 Then server.Table("D_MR87_TRANS").RemoveAll(Function(r) Left(r, 12) = Left(item, 12) AndAlso Mid(r, 58, 1) <> "R")
                If Mid(item, size + 1, 1) <> "D" AndAlso Mid(item, 58, 1) <> "R" Then server.Table("D_MR87_TRANS").Add(Left(item, size))
            Next
            server.SaveTable("D_MR87_TRANS")
            Return server.Done(command, "03", "")
        End Function

        ' The screens set the 3-character district field from the 2-character district; the keys are zero-filled.
        Private Shared Function Dist3(ByVal rec As String) As String
            Return Left(rec, 3).Trim.PadLeft(3, "0"c) & Mid(rec, 4)
        End Function

        Private Shared Function RowKey(ByVal r As String, ByVal keyLength As Integer) As String
            Return If(keyLength > 12, Left(r, 12) & Mid(r, 24, keyLength - 12), Left(r, keyLength))
        End Function

        Private Shared Function StandInRecordSize(ByVal table As String) As Integer
            Select Case table
                Case "D_RCA_SUBS" : Return TELTANORSystem.Databases.RETSYS.D_RCA_SUBS.GetSize()
                Case "D_RCA_ACCUM" : Return TELTANORSystem.Databases.RETSYS.D_RCA_ACCUM.GetSize()
                Case Else : Return TELTANORSystem.Databases.RETSYS.D_PERS_APPT.GetSize()
            End Select
        End Function
    End Class
End Namespace

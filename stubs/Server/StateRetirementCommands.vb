Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.PERPAY

' Stand-in for the HR server's Arizona (HRCART 15.01-15.04) and Utah (HRCART 14.01-14.05) retirement
' commands: masters and detail lines by district and SSN (district kept as 3 digits, as the requests
' send it), several detail lines an update, and Utah's retirement system, fund and rate table.
Namespace StandIn

    Public Class StateRetirementCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRCART.15.03", Function(s, t, c) s.Records(c, s.Find("D_RET_AZ_MASTER", Left(c.Message, 12))))
            server.AddCommand("HRCART.15.04", Function(s, t, c) StoreMaster(s, c, "D_RET_AZ_MASTER", D_RET_AZ_MASTER.GetSize()))
            server.AddCommand("HRCART.15.01", AddressOf GetArizonaDetail)
            server.AddCommand("HRCART.15.02", Function(s, t, c) StoreDetails(s, c, "D_RET_AZ_DETAIL", D_RET_AZ_DETAIL.GetSize(), 14, 32))
            server.AddCommand("HRCART.14.01", Function(s, t, c) s.Records(c, s.Find("D_UT_RET_MASTER", Left(c.Message, 12))))
            server.AddCommand("HRCART.14.03", Function(s, t, c) StoreMaster(s, c, "D_UT_RET_MASTER", D_UT_RET_MASTER.GetSize()))
            server.AddCommand("HRCART.14.02", Function(s, t, c) s.Records(c, s.Find("D_UT_RET_DETAIL", Left(c.Message, 12))))
            server.AddCommand("HRCART.14.04", Function(s, t, c) StoreDetails(s, c, "D_UT_RET_DETAIL", D_UT_RET_DETAIL.GetSize(), 25, 25))
            server.AddCommand("HRCART.14.05", AddressOf GetUtahRetSystem)
        End Sub

        Private Shared Function District3(ByVal record As String) As String
            Return CInt(Val(Left(record, 3))).ToString("000") & Mid(record, 4)
        End Function

        ''' <summary>Master update: the record then "A" (add; refused when it exists) or "C" (change; refused when missing).</summary>
        Private Shared Function StoreMaster(ByVal s As HRServer, ByVal c As ServerCommandInfo, ByVal table As String, ByVal size As Integer) As List(Of HRServer.Reply)
            Dim rec As String = District3(Left(c.Message.PadRight(size + 1), size))
            Dim exists As Boolean = s.Find(table, Left(rec, 12)).Count > 0
            If Mid(c.Message, size + 1, 1) = "A" AndAlso exists Then Return s.Done(c, "04", "Record already exists")
            If Mid(c.Message, size + 1, 1) = "C" AndAlso Not exists Then Return s.Done(c, "04", "Record not found")
            s.Store(table, rec, 12)
            Return s.Done(c, "03", "")
        End Function

        ''' <summary>
        ''' Detail update: district, SSN and count (35), then each record and its action ("A ", "C ", "D ").
        ''' A line is known by its first keyLength characters and its 2-digit sequence at seqStart; an
        ''' added line whose sequence is taken gets the next free one.
        ''' </summary>
        Private Shared Function StoreDetails(ByVal s As HRServer, ByVal c As ServerCommandInfo, ByVal table As String, ByVal size As Integer, ByVal keyLength As Integer, ByVal seqStart As Integer) As List(Of HRServer.Reply)
            Dim t As List(Of String) = s.Table(table)
            Dim key As Func(Of String, String) = Function(r) Left(r, keyLength) & Mid(r, seqStart + 1, 2)
            For i As Integer = 0 To CInt(Val(Mid(c.Message, 13, 3))) - 1
                Dim rec As String = District3(Mid(c.Message, 36 + i * (size + 2), size).PadRight(size))
                Dim found As Integer = t.FindIndex(Function(r) key(r) = key(rec))
                Select Case Mid(c.Message, 36 + i * (size + 2) + size, 1)
                    Case "D"
                        If found >= 0 Then t.RemoveAt(found)
                    Case "C"
                        If found < 0 Then Return s.Done(c, "04", "Record not found")
                        t(found) = rec
                    Case "A"
                        If found >= 0 Then
                            Dim nextSeq As Integer = t.Where(Function(r) Left(r, keyLength) = Left(rec, keyLength)).Max(Function(r) CInt(Val(Mid(r, seqStart + 1, 2)))) + 1
                            rec = Left(rec, seqStart) & nextSeq.ToString("00") & Mid(rec, seqStart + 3)
                        End If
                        t.Add(rec)
                End Select
            Next
            s.SaveTable(table)
            Return s.Done(c, "03", "")
        End Function

        ''' <summary>Arizona lines of a district and SSN, filtered by year (4 digits), payroll and period end when given.</summary>
        Private Shared Function GetArizonaDetail(ByVal s As HRServer, ByVal task As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim m As String = c.Message.PadRight(32)
            Dim year As String = m.Substring(12, 4).Trim, payroll As String = m.Substring(16, 2).Trim, periodEnd As String = m.Substring(18, 8).Trim
            Return s.Records(c, s.Find("D_RET_AZ_DETAIL", Left(m, 12)).Where(Function(r) (year = "" OrElse Mid(r, 13, 2) = Right(year, 2)) _
                AndAlso (payroll = "" OrElse Mid(r, 15, 2) = payroll) AndAlso (periodEnd = "" OrElse Mid(r, 17, 8) = periodEnd)).ToList())
        End Function

        ''' <summary>
        ''' Utah retirement system of an employee: system (2), fund (4) and message (80) of the employee's
        ''' latest detail line, then the rate table (TXUTRET) in effect.
        ''' </summary>
        Private Shared Function GetUtahRetSystem(ByVal s As HRServer, ByVal task As ServerTaskInfo, ByVal c As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim latest As String = s.Find("D_UT_RET_DETAIL", Left(c.Message, 12)).OrderBy(Function(r) Mid(r, 14, 4)).LastOrDefault()
            Dim sys As String = Space(6), msg As String = "No Utah retirement lines for this employee"
            If latest IsNot Nothing Then
                Dim d As D_UT_RET_DETAIL = New D_UT_RET_DETAIL(Nothing).FromString(latest)
                sys = d.UtrdRetSystem.PadRight(2) & d.UtrdFund.PadRight(4)
                msg = ""
            End If
            Dim today As String = Date.Today.ToString("yyyyMMdd")
            Dim rates As String = s.Table("TXUTRET").Where(Function(r) Left(r, 8) <= today).OrderBy(Function(r) Left(r, 8)).LastOrDefault()
            Return s.Records(c, New List(Of String) From {sys & msg.PadRight(80) & If(rates, "")})
        End Function
    End Class
End Namespace

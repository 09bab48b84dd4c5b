Imports TELTANORSystem.TELTANORNetBase

' Stand-in for the framework's STRS transaction service, the twin of the program's PERSTrans: an
' employee's STRS transactions (D_STRS_TRANS) of a reporting period, read from the HR server.
Namespace TELTANORSystem.Databases.RETSYS

    Public Class STRSTrans

        Public Structure STRSTransSearchParms
            Public District As String
            Public STRSTransID As String
            Public ServicePeriodYearYYYY As String
            Public ServicePeriodMonthMM As String
            Public Status As String

            ''' <summary>The search key: district3, id9, year4, month2, status2, then 20 spaces (PERSTrans's layout).</summary>
            Public Overrides Function ToString() As String
                Return CoreRoutines.GetFixedLengthString(Trim(District), 3, "0"c) &
                    CoreRoutines.GetFixedLengthString(Trim(STRSTransID), 9, "0"c) &
                    CoreRoutines.GetFixedLengthString(CoreRoutines.getFullYear(ServicePeriodYearYYYY), 4, "0"c) &
                    CoreRoutines.GetFixedLengthString(Trim(ServicePeriodMonthMM), 2, "0"c) &
                    CoreRoutines.GetFixedLengthString(Status, 2) & Space(20)
            End Function
        End Structure

        Public Structure STRSTransUpdateParms
            Public District As String
            Public EmployeeSSN As String
            Public ReportingPeriodYearYYYY As String
            Public ReportingPeriodMonthMM As String
            Public RecCount As Integer

            ''' <summary>The update header: district3, ssn9, year4, month2, count3, then 20 spaces (PERSTrans's layout).</summary>
            Public Overrides Function ToString() As String
                Return CoreRoutines.GetFixedLengthString(Trim(District), 3, "0"c) &
                    CoreRoutines.GetFixedLengthString(Trim(EmployeeSSN), 9, "0"c) &
                    CoreRoutines.GetFixedLengthString(CoreRoutines.getFullYear(ReportingPeriodYearYYYY), 4, "0"c) &
                    CoreRoutines.GetFixedLengthString(Trim(ReportingPeriodMonthMM), 2, "0"c) &
                    CoreRoutines.GetFixedLengthString(RecCount.ToString, 3, "0"c) & Space(20)
            End Function
        End Structure

        Public SearchParms As STRSTransSearchParms

        ''' <summary>
        ''' Waits for the employee's transactions (HRCART 03/04) and keeps those of the year, month
        ''' and status asked for (blank: any). As PERSTrans does, it returns one blank record when none.
        ''' </summary>
        Public Function GetSTRSTransRecord(ByVal socket As TELTANORSocketProxy) As D_STRS_TRANS()
            Dim received() As String = Nothing
            Dim request As New RetsysServerCall(socket, "03", "04", SearchParms.ToString,
                                                Sub(status, info, records) received = records)
            request.Wait()
            Dim p As STRSTransSearchParms = SearchParms
            Dim found As New List(Of D_STRS_TRANS)
            For Each s As String In received
                Dim r As D_STRS_TRANS = Nothing
                r = r.FromString(s, socket.ServerDataType)
                If (Trim(p.ServicePeriodYearYYYY) = "" OrElse CoreRoutines.getFullYear(Trim(r.DstRepYear)) = CoreRoutines.getFullYear(Trim(p.ServicePeriodYearYYYY))) AndAlso
                    (Trim(p.ServicePeriodMonthMM) = "" OrElse Val(r.DstRepMonth) = Val(p.ServicePeriodMonthMM)) AndAlso
                    (Trim(p.Status) = "" OrElse Trim(r.DstStatus) = Trim(p.Status)) Then found.Add(r)
            Next
            If found.Count = 0 Then found.Add(Nothing)
            Return found.ToArray()
        End Function

        ''' <summary>
        ''' Saves the records (added, changed or set inactive) of the employee's period (HRCART 04/24:
        ''' the header, then each record) and waits for the server; True when it saved them.
        ''' </summary>
        Public Function Update(ByVal socket As TELTANORSocketProxy, ByVal parms As STRSTransUpdateParms, ByVal records() As D_STRS_TRANS) As Boolean
            Dim message As New System.Text.StringBuilder(parms.ToString)
            For Each r As D_STRS_TRANS In records
                message.Append(r.AsString(socket.ServerDataType))
            Next
            Dim saved As Boolean
            Dim request As New RetsysServerCall(socket, "04", "24", message.ToString, Sub(status, info, recs) saved = (status = "03"))
            request.Wait()
            Return saved
        End Function
    End Class
End Namespace

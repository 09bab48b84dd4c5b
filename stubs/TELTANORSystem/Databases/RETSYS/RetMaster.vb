Imports TELTANORSystem.TELTANORNetBase

' Stand-in for the framework's retirement-master service: an employee's retirement names
' (D_RET_MASTER: the active one and the earlier ones) read from and saved to the HR server.
Namespace TELTANORSystem.Databases.RETSYS

    Public Class RetMaster

        Public Structure RetMasterSearchParms
            Public SSN As String
            Public District As String
            Public Status As String
        End Structure

        Public SearchParms As RetMasterSearchParms
        Private _Records As New Collection

        Public Event NotifyGetRecordsDone()
        Public Event NotifyRecordUpdated(ByVal UpdateStatus As String, ByVal msg As String)

        ''' <summary>The D_RET_MASTER record strings of the last GetRecords (none: an empty collection).</summary>
        Public ReadOnly Property Requested_RetMaster() As Collection
            Get
                Return _Records
            End Get
        End Property

        ''' <summary>
        ''' Asks for the employee's records (HRCART 03/02: ssn9, district3, status2, 20 spaces);
        ''' NotifyGetRecordsDone is raised when they have come, before GetRecords returns.
        ''' </summary>
        Public Sub GetRecords(ByVal socket As TELTANORSocketProxy)
            _Records = New Collection
            Dim key As String = CoreRoutines.GetFixedLengthString(Trim(SearchParms.SSN), 9, "0"c) &
                CoreRoutines.GetFixedLengthString(Trim(SearchParms.District), 3, "0"c) &
                CoreRoutines.GetFixedLengthString(SearchParms.Status, 2) & Space(20)
            Dim request As New RetsysServerCall(socket, "03", "02", key, AddressOf RecordsReceived)
            request.Wait()
        End Sub

        Private Sub RecordsReceived(ByVal status As String, ByVal info As String, ByVal records() As String)
            For Each r As String In records
                _Records.Add(r)
            Next
            RaiseEvent NotifyGetRecordsDone()
        End Sub

        ''' <summary>
        ''' Saves record as the employee's active name (HRCART 04/02: district3, ssn9, 20 spaces, record)
        ''' and waits for the server; NotifyRecordUpdated gives its status ("03" saved) and message.
        ''' </summary>
        Public Sub Update(ByVal socket As TELTANORSocketProxy, ByVal district As String, ByVal ssn As String, ByVal record As D_RET_MASTER)
            Dim message As String = CoreRoutines.GetFixedLengthString(Trim(district), 3, "0"c) &
                CoreRoutines.GetFixedLengthString(Trim(ssn), 9, "0"c) & Space(20) & record.AsString(socket.ServerDataType)
            Dim request As New RetsysServerCall(socket, "04", "02", message, AddressOf UpdateDone)
            request.Wait()
        End Sub

        Private Sub UpdateDone(ByVal status As String, ByVal info As String, ByVal records() As String)
            RaiseEvent NotifyRecordUpdated(status, If(status = "03", "Record was successfully updated.", info))
        End Sub
    End Class
End Namespace

Imports TELTANORSystem.TELTANORNetBase

' Stand-in for the framework's reporting-period control service: the M_TRANS_CTL records (open,
' closed, reopened periods of STRS and PERS reporting) read from and saved to the HR server.
Namespace TELTANORSystem.Databases.RETSYS

    Public Class MTransCtl

        ''' <summary>The retirement system, valued as M_TRANS_CTL.MtcRetSystem ("01" STRS, "02" PERS).</summary>
        Public Enum eRetirementSystem
            STRS = 1
            PERS = 2
        End Enum

        Public Structure MTransCtlSearchParms
            Public RetirementSystem As eRetirementSystem
            Public Year As String
            Public Month As String
        End Structure

        ''' <summary>Blank Year, Month or Status and unset dates match every period.</summary>
        Public Structure MTransCtlSearchMultipleParms
            Public RetirementSystem As eRetirementSystem
            Public Year As String
            Public Month As String
            Public Status As String
            Public DateOpenStartValue As Date
            Public DateOpenEndValue As Date
            Public DateClosedStartValue As Date
            Public DateClosedEndValue As Date
            Public DateReopenedStartValue As Date
            Public DateReopenedEndValue As Date
        End Structure

        Public SearchParms As MTransCtlSearchParms
        Public SearchMultipleParms As MTransCtlSearchMultipleParms
        Private _Records() As M_TRANS_CTL = {}
        Private _Request As RetsysServerCall
        Private _Wanted As Func(Of M_TRANS_CTL, Boolean)
        Private _DataType As String

        Public Event NotifyGetRecordsDone()
        Public Event NotifyRecordUpdated(ByVal success As Boolean, ByVal msg As String)
        Public Event DisplayStatusMessage(ByVal msg As String)

        ''' <summary>The period found by GetRecords; a blank record (MtcStatus Nothing) when there is none.</summary>
        Public ReadOnly Property Requested_MTransCtl() As M_TRANS_CTL
            Get
                Return If(_Records.Length > 0, _Records(0), Nothing)
            End Get
        End Property

        ''' <summary>The periods found by GetMultipleRecords.</summary>
        Public ReadOnly Property Requested_MTransCtlMultipleData() As M_TRANS_CTL()
            Get
                Return _Records
            End Get
        End Property

        ''' <summary>Asks for the period of SearchParms; NotifyGetRecordsDone is raised when it has come.</summary>
        Public Sub GetRecords(ByVal socket As TELTANORSocketProxy)
            Dim p As MTransCtlSearchParms = SearchParms
            Request(socket, p.RetirementSystem, p.Year, p.Month, "", Function(r) True)
        End Sub

        ''' <summary>Asks for the periods of SearchMultipleParms; NotifyGetRecordsDone is raised when they have come.</summary>
        Public Sub GetMultipleRecords(ByVal socket As TELTANORSocketProxy)
            Dim p As MTransCtlSearchMultipleParms = SearchMultipleParms
            Request(socket, p.RetirementSystem, p.Year, p.Month, p.Status,
                    Function(r) InRange(r.MtcDateOpened, p.DateOpenStartValue, p.DateOpenEndValue) AndAlso
                        InRange(r.MtcDateClosed, p.DateClosedStartValue, p.DateClosedEndValue) AndAlso
                        InRange(r.MtcDateReopened, p.DateReopenedStartValue, p.DateReopenedEndValue))
        End Sub

        ''' <summary>
        ''' Sends HRCART 03/05 (retsys2, year4, month2, status2, 20 spaces; the server reads by the
        ''' leading key) and keeps the replied records that match every given part.
        ''' </summary>
        Private Sub Request(ByVal socket As TELTANORSocketProxy, ByVal rs As eRetirementSystem, ByVal year As String, ByVal month As String, ByVal status As String, ByVal dates As Func(Of M_TRANS_CTL, Boolean))
            year = CoreRoutines.getFullYear(Trim(year))
            month = Trim(month)
            status = Trim(status)
            _Records = New M_TRANS_CTL() {}
            _DataType = socket.ServerDataType
            _Wanted = Function(r) Val(r.MtcRetSystem) = rs AndAlso
                (year = "" OrElse CoreRoutines.getFullYear(Trim(r.MtcRepYear)) = year) AndAlso
                (month = "" OrElse Val(r.MtcRepMonth) = Val(month)) AndAlso
                (status = "" OrElse Trim(r.MtcStatus) = status) AndAlso dates(r)
            RaiseEvent DisplayStatusMessage("Retrieving reporting period control ...")
            Dim key As String = CInt(rs).ToString("00") & CoreRoutines.GetFixedLengthString(year, 4) &
                If(month = "", "  ", CoreRoutines.GetFixedLengthString(month, 2, "0"c)) & CoreRoutines.GetFixedLengthString(status, 2) & Space(20)
            _Request = New RetsysServerCall(socket, "03", "05", key, AddressOf RecordsReceived)
        End Sub

        Private Shared Function InRange(ByVal d As Date, ByVal first As Date, ByVal last As Date) As Boolean
            Return (first = Date.MinValue OrElse d >= first) AndAlso (last = Date.MinValue OrElse d <= last)
        End Function

        Private Sub RecordsReceived(ByVal status As String, ByVal info As String, ByVal records() As String)
            _Request = Nothing
            Dim found As New List(Of M_TRANS_CTL)
            For Each s As String In records
                Dim r As M_TRANS_CTL = Nothing
                r = r.FromString(s, _DataType)
                If _Wanted(r) Then found.Add(r)
            Next
            _Records = found.ToArray()
            RaiseEvent DisplayStatusMessage(If(status = "04", info, ""))
            RaiseEvent NotifyGetRecordsDone()
        End Sub

        ''' <summary>Stops waiting for a request under way: nothing is found, and NotifyGetRecordsDone releases its caller.</summary>
        Public Sub CancelGetRecords()
            If _Request Is Nothing Then Return
            _Request.Cancel()
            _Request = Nothing
            _Records = New M_TRANS_CTL() {}
            RaiseEvent DisplayStatusMessage("Search cancelled")
            RaiseEvent NotifyGetRecordsDone()
        End Sub

        ''' <summary>
        ''' Saves the period record (HRCART 04/10: the record) and waits for the server;
        ''' NotifyRecordUpdated tells whether it was saved.
        ''' </summary>
        Public Sub Update(ByVal socket As TELTANORSocketProxy, ByVal record As M_TRANS_CTL)
            RaiseEvent DisplayStatusMessage("Saving reporting period control ...")
            Dim request As New RetsysServerCall(socket, "04", "10", record.AsString(socket.ServerDataType), AddressOf UpdateDone)
            request.Wait()
        End Sub

        Private Sub UpdateDone(ByVal status As String, ByVal info As String, ByVal records() As String)
            RaiseEvent NotifyRecordUpdated(status = "03", If(status = "03", "Reporting period saved", info))
        End Sub
    End Class
End Namespace

' Sends use type masterfile updates and deletes to a background server through the shared socket
' proxy, and fetches STRS and PERS rate tables the same way, blocking the caller until a reply
' arrives. Each Friend function waits for _IsProcessing to clear and then sets it. It stores its
' argument in a shared hold field, resets the shared error flags, attaches a private handler to
' _SCB, sends one command and pumps DoEvents until the handler clears _IsProcessing. The handlers
' match the reply's command and option and record success or the server's error text; for the rate
' fetches they also parse fixed-width records into DataTable rows. Afterwards the function
' detaches its handlers and copies the hold field and any error back into the caller's argument,
' and because _IsProcessing, _SCB, _mySocket and the error fields are shared, one request is
' handled at a time.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.BasicGlobal

Partial Public NotInheritable Class GlobalServerCalls

#Region "Private Variables"

#End Region

#Region "STRS and PERS Rates"


#Region "UseType Masterfile"
    ''' <summary>
    ''' Sends the use type's UpdateData to the server and returns True unless the reply handler
    ''' flagged an error, in which case holdData.DBError receives the server's text.
    ''' </summary>
    Friend Shared Function UpdateUseTypeMasterfile(ByRef holdData As UseTypeData) As Boolean
        Dim GoodVersion As Boolean

        ' Waits until no earlier request holds the shared socket and flags; DoEvents keeps the
        ' message loop running while waiting.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        _IsProcessing = True
        ' The handler and the final copy back work on this shared field, not on the parameter, so
        ' holdData itself is only reassigned at the end.
        _holdUseTypeData = holdData
        ' Clears error state left by a previous call; without this a stale error would make this
        ' call return False.
        _holdDBError = ""
        _hadDBError = False

        ' No caching here: the handler only reads the reply header's status and strInfo, so it is
        ' attached to NotifyProcessCommand instead of NotifyReceiveComplete.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Handlers are attached per call and detached after the wait, so they must be in place
        ' before SendCommand for the reply to reach ProcessUpdateUseTypeMasterfile.
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateUseTypeMasterfile
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")

        ' Now send the command to the background

        _mySocket.CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, STR_04, "20", "00", "N", holdData.UpdateData)
        ' The loop below ends once _IsProcessing is False, which ProcessUpdateUseTypeMasterfile
        ' sets on any status other than 01 and 02; HandleTimeout is also attached for the timeout
        ' notification.
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        '   Loop until told it is done
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            ' Detaching matters because every call adds the handler again, so a leftover one would
            ' run a second time on later notifications; any exception from removal is ignored.
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateUseTypeMasterfile
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Catch ex As Exception

        End Try

        ' Copies the shared hold field back to the caller; DBError is written only on failure, so
        ' on success it keeps whatever value it already had.
        holdData = _holdUseTypeData
        If _hadDBError Then holdData.DBError = _holdDBError
        GoodVersion = Not (_hadDBError)


        Return GoodVersion
    End Function
    ''' <summary>
    ''' Reply handler for the update. It ignores notifications whose command and option differ from
    ''' those sent, so other traffic on _SCB does not end the wait. Statuses 01 and 02 keep the
    ''' caller waiting, STR_03 ends it as a success, and STR_04 or any other status ends it as a
    ''' failure with strInfo saved as the error text.
    ''' </summary>
    Private Shared Sub ProcessUpdateUseTypeMasterfile(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = STR_04 And MH.strOption = "20" Then
            Select Case MH.strStatus
                Case "01"
                    ' Interim status: the caller keeps waiting for a final one.
                    _IsProcessing = True

                Case "02"
                    _IsProcessing = True

                Case STR_03
                    _IsProcessing = False
                    _hadDBError = False

                Case STR_04
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False

                ' An unrecognised status is treated like the STR_04 error case, so any status
                ' other than 01 and 02 ends the wait.
                Case Else
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Same request cycle as UpdateUseTypeMasterfile, but sends command 06 with the use type's
    ''' DeleteData and takes the reply in ProcessDeleteUseTypeMasterfile.
    ''' </summary>
    Friend Shared Function DeleteUseTypeMasterfile(ByRef holdData As UseTypeData) As Boolean
        Dim GoodVersion As Boolean

        ' Same single-request gate as the update: waits until no other call holds _IsProcessing.
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        _IsProcessing = True
        _holdUseTypeData = holdData
        _holdDBError = ""
        _hadDBError = False
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessDeleteUseTypeMasterfile

        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")

        ' Now send the command to the background

        _mySocket.CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "06", "20", "00", "N", holdData.DeleteData)
        ' Command 06 with option 20 must match the check in ProcessDeleteUseTypeMasterfile, or
        ' that handler ignores the reply and does not end the wait below.
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        '   Loop until told it is done
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            ' Removed for the same reason as in the update: each call re-adds it.
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessDeleteUseTypeMasterfile
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Catch ex As Exception

        End Try

        ' DBError is only overwritten when the handler recorded a failure.
        holdData = _holdUseTypeData
        If _hadDBError Then holdData.DBError = _holdDBError
        GoodVersion = Not (_hadDBError)

        Return GoodVersion
    End Function
    ''' <summary>
    ''' Reply handler for the delete, following the same status rules as the update handler but
    ''' matching command 06.
    ''' </summary>
    Private Shared Sub ProcessDeleteUseTypeMasterfile(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "06" And MH.strOption = "20" Then
            Select Case MH.strStatus
                Case "01"
                    _IsProcessing = True

                Case "02"
                    _IsProcessing = True

                Case STR_03
                    _IsProcessing = False
                    _hadDBError = False

                Case STR_04
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                Case Else
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False

            End Select

        End If

    End Sub

#End Region

#Region "STRS Rates"
    ''' <summary>
    ''' Fetches STRS rate rows into a new STRSData table, sending holdData.ToString as the request
    ''' data, sorts the view by District and returns True unless the server or the parsing reported
    ''' an error.
    ''' </summary>
    Friend Shared Function GetSTRSRates(ByRef holdData As STRSRatesData) As Boolean
        Dim GoodVersion As Boolean
        Dim dcol As System.Data.DataColumn

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        _IsProcessing = True
        _holdSTRSRatesData = holdData
        _holdDBError = ""
        _hadDBError = False

        Try

            With _holdSTRSRatesData

                ' A fresh table replaces any previous one on each call, so rows never accumulate
                ' across fetches; all 18 columns are strings because the handler copies raw
                ' substrings of each record.
                .STRSData = Nothing
                .STRSData = New System.Data.DataTable("STRSRates")
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "District"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateIDCode"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateIDType"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "Version"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateBeginDate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateEndDate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployeeRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployerNormalRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployerReducedWorkloadRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployerEORate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)

                ' The NEW and DBS columns follow the four current rates in the same order the
                ' handler reads them from the record.
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NEWEmployeeRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NEWEmployerNormalRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NEWEmployerReducedWorkloadRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NEWEmployerEORate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployeeDBSRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NEWEmployeeDBSRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployerDBSRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NEWEmployerDBSRate"
                dcol.DataType = System.Type.GetType("System.String")
                .STRSData.Columns.Add(dcol)

            End With
        Catch ex As Exception

        End Try

        ' Resets the shared returned-record count to -1 before the fetch.
        _numOfRecsReturned = -1
        ' Records are cached on _SCB so the handler, attached to NotifyReceiveComplete, can read
        ' them all from _SCB.Records; ResetRecords drops records left over from an earlier
        ' request.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSTRSRates

        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")

        ' Now send the command to the background

        _mySocket.CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "18", STR_04, "00", "N", holdData.ToString)
        ' The request text is holdData.ToString, passed as the command's data.
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        '   Loop until told it is done
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetSTRSRates
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Catch ex As Exception

        End Try

        ' The sort is set on DefaultView only, so rows in STRSData keep the order they were added
        ' while a bound view shows them by District; the format yields "District  ASC", and if
        ' STRSData was never built the exception is swallowed.
        Try
            Dim TempColname As String = ""
            Dim TempSortOrder As String = ""
            Dim TempSort As String = ""

            TempColname = "District"
            TempSortOrder = " ASC"
            TempSort = "{0} {1}"
            _holdSTRSRatesData.STRSData.DefaultView.Sort = String.Format(TempSort, TempColname, TempSortOrder)

        Catch ex As Exception

        End Try

        ' Hands the filled table back through the ByRef parameter; DBError is set only on failure.
        holdData = _holdSTRSRatesData
        If _hadDBError Then holdData.DBError = _holdDBError
        GoodVersion = Not (_hadDBError)


        Return GoodVersion
    End Function
    ''' <summary>
    ''' Receive handler for the STRS fetch. It reads the cached records, passes them with the
    ''' header's record size to SplitRecords, and for the STR_03 status turns each piece into a row
    ''' by fixed positions. Any other status, or an exception while parsing, is recorded as an
    ''' error, and every path past the command check clears _IsProcessing.
    ''' </summary>
    Private Shared Sub ProcessGetSTRSRates(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim NewRow As System.Data.DataRow
        Dim Records() As String

        If MH.strCmd = "18" And MH.strOption = STR_04 Then
            Records = _SCB.Records
            ' If the first cached record is Nothing, the wait ends before the status is examined,
            ' so the caller gets True and an empty table.
            If Records(LBound(Records)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            Dim MyArray() As String = SplitRecords(Records, MH.strRec_Size)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        For I As Integer = 0 To UBound(MyArray)
                            NewRow = _holdSTRSRatesData.STRSData.NewRow

                            ' Fixed-width layout, 1-based: District 1-3, RateIDCode 4-7,
                            ' RateIDType 8-9 trimmed, Version 10-13, begin date 14-23, end date
                            ' 24-33, then twelve 8-character rates from 34. The last rate starts
                            ' at 122, and 122 + 8 - 1 = 129, so a full record is 129 characters;
                            ' Mid returns a shorter or empty string for a shorter record instead
                            ' of failing.
                            NewRow("District") = Mid(MyArray(I), 1, 3)
                            NewRow("RateIDCode") = Mid(MyArray(I), 4, 4)
                            NewRow("RateIDType") = Mid(MyArray(I), 8, 2).Trim()
                            NewRow("Version") = Mid(MyArray(I), 10, 4)



                            ' For RateIDCode 0000, positions 14-33 are not read, and both dates
                            ' become the text Default.
                            If Mid(MyArray(I), 4, 4) = "0000" Then
                                NewRow("RateBeginDate") = "Default"
                                NewRow("RateEndDate") = "Default"
                            Else
                                NewRow("RateBeginDate") = Mid(MyArray(I), 14, 10)
                                NewRow("RateEndDate") = Mid(MyArray(I), 24, 10)
                            End If
                            NewRow("EmployeeRate") = Mid(MyArray(I), 34, 8)
                            NewRow("EmployerNormalRate") = Mid(MyArray(I), 42, 8)
                            NewRow("EmployerReducedWorkloadRate") = Mid(MyArray(I), 50, 8)
                            NewRow("EmployerEORate") = Mid(MyArray(I), 58, 8)
                            NewRow("NEWEmployeeRate") = Mid(MyArray(I), 66, 8)
                            NewRow("NEWEmployerNormalRate") = Mid(MyArray(I), 74, 8)
                            NewRow("NEWEmployerReducedWorkloadRate") = Mid(MyArray(I), 82, 8)
                            NewRow("NEWEmployerEORate") = Mid(MyArray(I), 90, 8)

                            NewRow("EmployeeDBSRate") = Mid(MyArray(I), 98, 8)
                            NewRow("NEWEmployeeDBSRate") = Mid(MyArray(I), 106, 8)
                            NewRow("EmployerDBSRate") = Mid(MyArray(I), 114, 8)
                            NewRow("NEWEmployerDBSRate") = Mid(MyArray(I), 122, 8)

                            _holdSTRSRatesData.STRSData.Rows.Add(NewRow)
                            ' AcceptChanges after each row leaves every row Unchanged, so the
                            ' table reports no pending additions to code that checks for changes.
                            _holdSTRSRatesData.STRSData.AcceptChanges()
                        Next I
                    ' All error statuses store the server's strInfo as the message; they differ
                    ' only in their case label.
                    Case STR_04
                        _hadDBError = True
                        _holdDBError = strInfo

                    Case "05"
                        _hadDBError = True
                        _holdDBError = strInfo

                    Case Else
                        _hadDBError = True
                        _holdDBError = strInfo

                End Select
            Catch ex As Exception
                ' A parsing failure replaces the server text with the exception message, and rows
                ' added before the failure stay in the table.
                _hadDBError = True
                _holdDBError = ex.Message
            End Try
            ' Cleared after the Try so the caller's wait ends on success, error status and
            ' exception alike.
            _IsProcessing = False
        End If

    End Sub
#End Region

#Region "PERS Rates"
    ''' <summary>
    ''' PERS counterpart of GetSTRSRates: the same cycle with option 05, a 13-column PERSData table
    ''' and ProcessGetPERSRates as the receive handler.
    ''' </summary>
    Friend Shared Function GetPERSRates(ByRef holdData As PERSRatesData) As Boolean
        Dim GoodVersion As Boolean
        Dim dcol As System.Data.DataColumn

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While
        _IsProcessing = True
        _holdPERSRatesData = holdData
        _holdDBError = ""
        _hadDBError = False

        Try

            With _holdPERSRatesData

                ' Rebuilt on each call; the column order here differs from the record order for
                ' EmployerRate and SurvivorBenefitRate.
                .PERSData = Nothing
                .PERSData = New System.Data.DataTable("PERSRates")
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "District"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)

                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateIDCode"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateIDType"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "Version"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateGroupCode"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateBeginDate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "RateEndDate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployeeRate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "EmployerRate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "SurvivorBenefitRate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)

                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NewEmployeeRate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NewEmployerRate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)
                dcol = New System.Data.DataColumn
                dcol.ColumnName = "NewSurvivorBenefitRate"
                dcol.DataType = System.Type.GetType("System.String")
                .PERSData.Columns.Add(dcol)

            End With
        Catch ex As Exception

        End Try

        _numOfRecsReturned = -1
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSRates

        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")

        ' Now send the command to the background
        _mySocket.CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "18", "05", "00", "N", holdData.ToString)
        ' Option 05 must match the check in ProcessGetPERSRates, or the reply is ignored by that
        ' handler.
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        '   Loop until told it is done
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSRates
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        Catch ex As Exception

        End Try

        Try
            Dim TempColname As String = ""
            Dim TempSortOrder As String = ""
            Dim TempSort As String = ""

            TempColname = "District"
            TempSortOrder = " ASC"
            TempSort = "{0} {1}"
            ' The same view-only District sort as the STRS table; failures are swallowed.
            _holdPERSRatesData.PERSData.DefaultView.Sort = String.Format(TempSort, TempColname, TempSortOrder)

        Catch ex As Exception

        End Try

        ' Returns the table and, only on failure, the error text to the caller.
        holdData = _holdPERSRatesData
        If _hadDBError Then holdData.DBError = _holdDBError
        GoodVersion = Not (_hadDBError)


        Return GoodVersion
    End Function
    ''' <summary>
    ''' Receive handler for the PERS fetch, following the same flow as ProcessGetSTRSRates with a
    ''' different record layout.
    ''' </summary>
    Private Shared Sub ProcessGetPERSRates(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim NewRow As System.Data.DataRow
        Dim Records() As String

        If MH.strCmd = "18" And MH.strOption = "05" Then
            Records = _SCB.Records
            If Records(LBound(Records)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            Dim MyArray() As String = SplitRecords(Records, MH.strRec_Size)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        For I As Integer = 0 To UBound(MyArray)
                            NewRow = _holdPERSRatesData.PERSData.NewRow

                            ' Layout, 1-based: District 1-3, RateIDCode 4-7, RateIDType 8-9
                            ' trimmed, Version 10-13, RateGroupCode 14-15, begin date 16-25, end
                            ' date 26-35, then six 8-character rates from 36. The last starts at
                            ' 76, and 76 + 8 - 1 = 83, so a full record is 83 characters.
                            NewRow("District") = Mid(MyArray(I), 1, 3)
                            NewRow("RateIDCode") = Mid(MyArray(I), 4, 4)
                            NewRow("RateIDType") = Mid(MyArray(I), 8, 2).Trim()
                            NewRow("Version") = Mid(MyArray(I), 10, 4)

                            NewRow("RateGroupCode") = Mid(MyArray(I), 14, 2)
                            ' As for STRS, RateIDCode 0000 skips the date positions and stores
                            ' Default for both dates.
                            If Mid(MyArray(I), 4, 4) = "0000" Then
                                NewRow("RateBeginDate") = "Default"
                                NewRow("RateEndDate") = "Default"
                            Else
                                NewRow("RateBeginDate") = Mid(MyArray(I), 16, 10)
                                NewRow("RateEndDate") = Mid(MyArray(I), 26, 10)
                            End If
                            ' In the record the survivor benefit rate (44-51) comes before the
                            ' employer rate (52-59), so these reads are out of column order on
                            ' purpose of the layout.
                            NewRow("EmployeeRate") = Mid(MyArray(I), 36, 8)
                            NewRow("EmployerRate") = Mid(MyArray(I), 52, 8)
                            NewRow("SurvivorBenefitRate") = Mid(MyArray(I), 44, 8)
                            NewRow("NewEmployeeRate") = Mid(MyArray(I), 60, 8)
                            NewRow("NewEmployerRate") = Mid(MyArray(I), 68, 8)
                            NewRow("NewSurvivorBenefitRate") = Mid(MyArray(I), 76, 8)

                            _holdPERSRatesData.PERSData.Rows.Add(NewRow)
                            ' Each row is accepted as it is added, so the table holds no pending
                            ' changes afterwards.
                            _holdPERSRatesData.PERSData.AcceptChanges()
                        Next I
                    Case STR_04
                        _hadDBError = True
                        _holdDBError = strInfo

                    Case "05"
                        _hadDBError = True
                        _holdDBError = strInfo

                    Case Else
                        _hadDBError = True
                        _holdDBError = strInfo

                End Select
            Catch ex As Exception
                ' A parsing exception marks the fetch failed with its own message; earlier rows
                ' remain.
                _hadDBError = True
                _holdDBError = ex.Message
            End Try
            ' Ends the caller's wait on every path that passed the command check.
            _IsProcessing = False
        End If

    End Sub
#End Region

#End Region

End Class

''' <summary>
''' Turns five server requests into blocking calls over an event-driven socket: a retirement-system
''' lookup, a master get and update, and a detail get and update. Each public function waits for any
''' running request, stores the caller's data object in a shared field, clears the error state,
''' attaches its own reply handler and HandleTimeout to _SCB, sends command 14 with an option code
''' and a fixed-width payload, then spins Application.DoEvents until _IsProcessing is cleared. The
''' handlers match replies by command and option, fill the stored object and record failures in
''' _hadDBError and _holdDBError. The nested data classes build request text and decode replies;
''' RetDetailData.UpdateData also reads the rate table left in _holdRetSystemData by an earlier
''' GetRetSystemRecord.
''' </summary>
Public NotInheritable Class UtahServerCalls

    ''' <summary>
    ''' Wait flag shared by all five calls. Each public function sets it to True just before
    ''' sending, and only the matching reply handler or HandleTimeout sets it back to False; every
    ''' busy-wait loop in this class spins on it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Set from _MySocketProxy at the start of each call; task and command info are stored on it
    ''' and then passed back to SendCommand.
    ''' </summary>
    Private Shared _mySocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    Private Shared _numOfRecsReturned As Integer

    ''' <summary>
    ''' The handlers have fixed event signatures, so they reach the caller's object through these
    ''' shared fields. Each is set at the start of its call and stays set afterwards;
    ''' RetDetailData's fund and type lookups read _holdRetSystemData long after GetRetSystemRecord
    ''' has returned.
    ''' </summary>
    Private Shared _holdRetSystemData As RetSystemData
    Private Shared _holdRetMasterData As RetMasterData
    Private Shared _holdRetDetailData As RetDetailData

    ''' <summary>
    ''' Server text for the last failure in the running call; HandleTimeout writes its own fixed
    ''' message here.
    ''' </summary>
    Private Shared _holdDBError As String = ""
    ''' <summary>
    ''' True once a handler or HandleTimeout reports a failure; each public function returns its
    ''' negation.
    ''' </summary>
    Private Shared _hadDBError As Boolean = False


#Region " PUBLIC CALLS "

    ' These calls are designed to run synchronously.
    ' Thus, fire them off one at a time.

    Friend Shared Function GetRetSystemRecord(ByRef holdData As RetSystemData) As Boolean
        ' wait for calls to complete and release control
        While _IsProcessing
            ' Blocks a second request until the running one's handler or timeout clears the flag.
            ' DoEvents keeps window messages and socket events flowing, so a UI event handler can
            ' start another call while this one waits.
            Application.DoEvents()
        End While

        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' Stored before the send so the reply handler writes into the caller's own instance rather
        ' than into a copy.
        _holdRetSystemData = holdData
        _holdDBError = ""
        _hadDBError = False

        _numOfRecsReturned = -1

        ' Raised before the handlers are attached and the command is sent, so the second wait loop
        ' below cannot finish until this request's reply or timeout arrives.
        _IsProcessing = True

        ' ResetRecords is called before every send so the handler reads only records for this
        ' request, and SuppressStatus is set on every call the same way.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS ' Set so that records are cached
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Handlers are attached per call and removed afterwards, so a reply event reaches only the
        ' handler of the running request; each handler also checks the command and option code
        ' before acting.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetSystemRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = _MySocketProxy
        ' The payload is the 32-character key from RetSystemData.ToString: district padded to 3
        ' digits, SSN padded to 9, then spaces. District "7" and SSN "12345678" give
        ' "007012345678" followed by 20 spaces.
        _mySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Option "05" must match the check at the top of ProcessGetRetSystemRecord, or the reply
        ' is ignored and the call only ends through HandleTimeout.
        _mySocket.CommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_mySocket.TaskInfo, "14", "05", "00", "N", holdData.ToString)

        ' send command to future server
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' remove delegates
        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetSystemRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch e As Exception : End Try

        ' return what we got
        Dim result As Boolean = Not _hadDBError
        ' Puts back the state of any outer call that is still waiting in its DoEvents loop further
        ' up the stack.
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        ' Unlike the other calls, the error text is not copied into the returned object's DBError.
        Return result
    End Function

    ''' <summary>
    ''' Called on NotifyReceiveComplete. Replies for any other command or option are left alone, and
    ''' _IsProcessing stays set for them. Only status "03" fills data; every other status ends the
    ''' call with an error.
    ''' </summary>
    Private Shared Sub ProcessGetRetSystemRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "14" And MH.strOption = "05" Then

            ' An empty first record slot means nothing came back. The wait flag is cleared with no
            ' error set, so the caller gets True and holdData keeps whatever values it had.
            If _SCB.Records(LBound(_SCB.Records, 1)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' Cuts the cached data into separate records using the header's record size, converted
            ' with CInt.
            Dim holdRecords() As String = modGlobal.SplitRecords(_SCB.Records, CInt(MH.strRec_Size))

            ' Any exception while decoding is swallowed so the line after the Try still clears
            ' _IsProcessing and the caller is released; fields already filled keep their values.
            Try
                Select Case MH.strStatus
                    Case "03"
                        Dim intSize As Integer = TELTANORSystem.Databases.RETSYS.D_UT_RET_MASTER.GetSize(_MySocketProxy.ServerDataType)
                        ' FromString on the same object for each record, so with several records
                        ' the fields end up holding the last one.
                        For x As Integer = 0 To UBound(holdRecords) ' there should be only one!!!
                            _holdRetSystemData.FromString(holdRecords(x))
                        Next
                    ' Statuses "04", "05" and anything unexpected are treated alike: the server
                    ' text becomes the error and the call returns False, so a not-found reply also
                    ' counts as a failure.
                    Case "04"
                        ' DB error
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case "05"  ' record not found
                        ' No Action
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case Else
                        ' unexpected response... handled with DB error
                        _hadDBError = True
                        _holdDBError = strInfo
                End Select
            Catch ex As Exception
                ' Ignore
            End Try

            ' Releases the wait loop in GetRetSystemRecord.
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Same sequence as GetRetSystemRecord with option "01"; the reply replaces holdData.Record,
    ''' and on failure the server text is copied into holdData.DBError.
    ''' </summary>
    Friend Shared Function GetRetMasterRecord(ByRef holdData As RetMasterData) As Boolean
        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' Stored before the send so ProcessGetRetMasterRecord writes Record on the caller's
        ' instance.
        _holdRetMasterData = holdData
        _holdDBError = ""
        _hadDBError = False

        _numOfRecsReturned = -1

        ' Raised before the send so the wait loop below holds until the reply or timeout.
        _IsProcessing = True

        ' Records must be cached here because the handler reads them from _SCB.Records after the
        ' receive completes.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS ' Set so that records are cached
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Paired with the removals after the wait; leaving this handler attached would let it
        ' react to a later option "01" reply.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetMasterRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Option "01" with the same 32-character district and SSN key built by
        ' RetMasterData.ToString.
        _mySocket.CommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_mySocket.TaskInfo, "14", "01", "00", "N", holdData.ToString)

        ' send command to future server
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' remove delegates
        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetMasterRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch e As Exception : End Try

        ' return what we got
        ' holdData is the same instance the callback filled. DBError is set only when the call
        ' failed.
        If _hadDBError Then holdData.DBError = _holdDBError
        ' Read before the outer call's saved state is restored over it.
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function

    ''' <summary>
    ''' Handles only command 14 option 01. On status "03" each record is decoded into a fresh
    ''' D_UT_RET_MASTER; other statuses set the error.
    ''' </summary>
    Private Shared Sub ProcessGetRetMasterRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' The header check keeps this handler from consuming replies meant for other requests.
        If MH.strCmd = "14" And MH.strOption = "01" Then

            If _SCB.Records(LBound(_SCB.Records, 1)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' Records are cut using the size carried in the reply header.
            Dim holdRecords() As String = modGlobal.SplitRecords(_SCB.Records, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case "03"
                        ' Each split record is cut to the D_UT_RET_MASTER size for the proxy's
                        ' data type before decoding, so any characters past that length are
                        ' dropped.
                        Dim intSize As Integer = TELTANORSystem.Databases.RETSYS.D_UT_RET_MASTER.GetSize(_MySocketProxy.ServerDataType)
                        For x As Integer = 0 To UBound(holdRecords)
                            ' A new record object for each row, so earlier rows are never
                            ' modified; Record ends up as the last decoded row.
                            Dim holdRec As New TELTANORSystem.Databases.RETSYS.D_UT_RET_MASTER
                            holdRec = holdRec.FromString(Mid(holdRecords(x), 1, intSize), _MySocketProxy.ServerDataType)
                            _holdRetMasterData.Record = holdRec
                        Next
                    ' Statuses "04", "05" and anything else all make GetRetMasterRecord return
                    ' False with the server text in DBError.
                    Case "04"
                        ' DB error
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case "05"  ' record not found
                        ' No Action
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case Else
                        ' unexpected response... handled with DB error
                        _hadDBError = True
                        _holdDBError = strInfo
                End Select
            Catch ex As Exception
                ' Ignore
            End Try

            ' Releases the wait loop in GetRetMasterRecord, including after a swallowed decoding
            ' exception.
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Sends holdData.UpdateData, the master record text plus "A" or "C", as option "03". Only a
    ''' reply status is expected, so no records are cached and the reply arrives through
    ''' NotifyProcessCommand.
    ''' </summary>
    Friend Shared Function UpdateRetMasterRecord(ByRef holdData As RetMasterData) As Boolean
        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' Stored in the shared field for symmetry with the get call; the update handler reads only
        ' status and text.
        _holdRetMasterData = holdData
        _holdDBError = ""
        _hadDBError = False

        _IsProcessing = True

        ' No caching: the update reply carries only a status, with no records to read.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' NotifyProcessCommand is used instead of NotifyReceiveComplete so the handler sees each
        ' status message, including interim ones.
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetMasterRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Payload from RetMasterData.UpdateData, so holdData.Record and UpdateType must be set
        ' before this call.
        _mySocket.CommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_mySocket.TaskInfo, "14", "03", "00", "N", holdData.UpdateData)

        ' send command to future server
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' remove delegates
        Try : RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetMasterRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch e As Exception : End Try

        ' return what we got
        If _hadDBError Then holdData.DBError = _holdDBError
        ' Read before the outer call's saved state is restored.
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function

    ''' <summary>
    ''' Tracks the status of an option "03" reply. Interim statuses keep the caller waiting, "03"
    ''' ends the call successfully, and "04" or any other status ends it with the server text as the
    ''' error.
    ''' </summary>
    Private Shared Sub ProcessUpdateRetMasterRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "14" And MH.strOption = "03" Then


            Select Case MH.strStatus
                ' Statuses "01" and "02" keep the flag set, so the caller stays in its loop for a
                ' later message.
                Case "01"
                    _IsProcessing = True
                Case "02"
                    _IsProcessing = True
                ' Success clears the error flag explicitly and releases the caller.
                Case "03"
                    _IsProcessing = False
                    _hadDBError = False
                ' Error statuses clear the wait flag too, or the caller would wait until the
                ' timeout.
                Case "04"
                    ' DB error
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                Case Else
                    ' unexpected response... handled with DB error
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds holdData.RetDetailTable with 20 string columns, then sends option "02" with the
    ''' district and SSN key; the reply handler adds one row per returned detail record and raises
    ''' HighestSeqNum. The table is rebuilt before the wait for any running call.
    ''' </summary>
    Friend Shared Function GetRetDetailRecord(ByRef holdData As RetDetailData) As Boolean
        ' A failure while building the table is swallowed, and the request is still sent.
        Try

            ' HighestSeqNum is not reset here, so on an object that is loaded again it keeps the
            ' highest value seen so far.
            With holdData
                ' Replacing the table drops rows, pending changes and row states from any earlier
                ' load.
                .RetDetailTable = Nothing
                .RetDetailTable = New System.Data.DataTable("RetDetailTable")
                Dim _rDetailColumn As DataColumn

                ' Every column is a string, so the handler stores formatted text and UpdateData
                ' converts amounts back to numbers.
                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "RptMonth"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "RptYear"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "RS"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "Different"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "AC"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "CC"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "PaylineRetGross"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "EmployeeContribution"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "EmployerPaidContribution"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "HourlyRate"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "HoursWorked"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "PayrollGross"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "PayrollTaxableGross"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "ExRt"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "OA"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "SeqNo"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "WrNo"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "PayCode"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "TSAmt"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)

                _rDetailColumn = New DataColumn()
                _rDetailColumn.ColumnName = "VdNo"
                _rDetailColumn.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(_rDetailColumn)
            End With

        Catch ex As Exception
        End Try

        ' wait for calls to complete and release control
        While _IsProcessing
            ' Waits for a running request to finish before the shared error state and held object
            ' are taken over.
            Application.DoEvents()
        End While

        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' Stored before the send; ProcessGetRetDetailRecord adds its rows to this object's table
        ' and compares against its CurrentRetSys.
        _holdRetDetailData = holdData
        _holdDBError = ""
        _hadDBError = False

        _numOfRecsReturned = -1

        ' Raised before the send so the wait loop below holds until the reply or timeout.
        _IsProcessing = True

        ' The detail records are read from the cache once the receive completes.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS ' Set so that records are cached
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Removed again after the wait, and also by HandleTimeout.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Option "02" carries the same 32-character district and SSN key used by the other get
        ' calls.
        _mySocket.CommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_mySocket.TaskInfo, "14", "02", "00", "N", holdData.ToString)

        ' send command to future server
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' remove delegates
        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch e As Exception : End Try

        ' return what we got
        If _hadDBError Then holdData.DBError = _holdDBError
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function


    ''' <summary>
    ''' Handles only command 14 option 02. On status "03" each record becomes a formatted row in the
    ''' held object's table; other statuses set the error.
    ''' </summary>
    Private Shared Sub ProcessGetRetDetailRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "14" And MH.strOption = "02" Then

            ' No cached records: the call ends with no error and an empty table.
            If _SCB.Records(LBound(_SCB.Records, 1)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If

            ' Records are cut using the size carried in the reply header.
            Dim holdRecords() As String = modGlobal.SplitRecords(_SCB.Records, CInt(MH.strRec_Size))

            ' An exception part way through leaves the rows added so far in the table and skips
            ' the rest; the flag is still cleared below.
            Try
                Select Case MH.strStatus
                    Case "03"

                        ' Each split record is cut to the D_UT_RET_DETAIL size for the proxy's
                        ' data type before decoding.
                        Dim intSize As Integer = TELTANORSystem.Databases.RETSYS.D_UT_RET_DETAIL.GetSize(_MySocketProxy.ServerDataType)
                        For x As Integer = 0 To UBound(holdRecords)
                            ' A new record object for each row so the values of earlier rows are
                            ' not carried over.
                            Dim holdRec As New TELTANORSystem.Databases.RETSYS.D_UT_RET_DETAIL
                            holdRec = holdRec.FromString(Mid(holdRecords(x), 1, intSize), _MySocketProxy.ServerDataType)

                            ' Its own Try so a failure in the comparison does not stop the row
                            ' from being added.
                            Try
                                ' get highest seq number
                                If holdRec.UtrdSeqNo > _holdRetDetailData.HighestSeqNum Then _holdRetDetailData.HighestSeqNum = holdRec.UtrdSeqNo
                            Catch ex As Exception
                            End Try


                            ' NewRow gives a row with this table's 20 columns; it joins the table
                            ' at Rows.Add below.
                            Dim rDetailRow As System.Data.DataRow = _holdRetDetailData.RetDetailTable.NewRow
                            rDetailRow("RptMonth") = holdRec.UtrdServMonth
                            rDetailRow("RptYear") = holdRec.UtrdServYear
                            rDetailRow("RS") = holdRec.UtrdRetSystem
                            ' Rows whose system differs from CurrentRetSys, which the caller sets
                            ' before loading, are marked "*"; matching rows get an empty string.
                            If Not holdRec.UtrdRetSystem = _holdRetDetailData.CurrentRetSys Then
                                rDetailRow("Different") = "*"
                            Else
                                rDetailRow("Different") = ""
                            End If
                            rDetailRow("AC") = holdRec.UtrdRetAcctCode
                            rDetailRow("CC") = holdRec.UtrdRetContCode

                            ' One money text box is reused for all six amounts: no commas, no
                            ' dollar sign, two decimals, no zero shown for an empty value. Each
                            ' ClipText assignment is read straight back through the TextBox Text
                            ' property.
                            Dim moneyBox As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
                            moneyBox.DisplayZeroWhenEmpty = False
                            moneyBox.DisplayCommas = False
                            moneyBox.MoneyPrecision = 2
                            moneyBox.DisplayDollarSign = False
                            ' The six amounts are set and read one at a time, so each column
                            ' receives the text for its own amount.
                            moneyBox.ClipText = holdRec.UtrdAdjGross.ToString
                            rDetailRow("PaylineRetGross") = CType(moneyBox, System.Windows.Forms.TextBox).Text
                            moneyBox.ClipText = holdRec.UtrdRetContAmt.ToString
                            rDetailRow("EmployeeContribution") = CType(moneyBox, System.Windows.Forms.TextBox).Text
                            moneyBox.ClipText = holdRec.UtrdBoContAmt.ToString
                            rDetailRow("EmployerPaidContribution") = CType(moneyBox, System.Windows.Forms.TextBox).Text
                            moneyBox.ClipText = holdRec.UtrdRate.ToString
                            rDetailRow("HourlyRate") = CType(moneyBox, System.Windows.Forms.TextBox).Text
                            moneyBox.ClipText = holdRec.UtrdPayGross.ToString
                            rDetailRow("PayrollGross") = CType(moneyBox, System.Windows.Forms.TextBox).Text
                            moneyBox.ClipText = holdRec.UtrdTaxGross.ToString
                            rDetailRow("PayrollTaxableGross") = CType(moneyBox, System.Windows.Forms.TextBox).Text

                            ' Units are left-padded to three characters, so 8 becomes "008";
                            ' values already three or more characters long are left as they are.
                            rDetailRow("HoursWorked") = holdRec.UtrdUnits.ToString.PadLeft(3, "0"c)
                            ' Any flag value other than "0" shows as "Y"; UpdateData turns "Y"
                            ' back into "1" and anything else into "0".
                            If Not holdRec.UtrdExemptFlag = "0" Then
                                rDetailRow("ExRt") = "Y"
                            Else
                                rDetailRow("ExRt") = "N"
                            End If
                            If Not holdRec.UtrdOther401k = "0" Then
                                rDetailRow("OA") = "Y"
                            Else
                                rDetailRow("OA") = "N"
                            End If
                            ' Padded to two digits, so 7 becomes "07"; UpdateData converts the
                            ' text back with CType to Integer, giving 7.
                            rDetailRow("SeqNo") = holdRec.UtrdSeqNo.ToString.PadLeft(2, "0"c)
                            rDetailRow("WrNo") = holdRec.UtrdWrNo
                            rDetailRow("PayCode") = holdRec.UtrdRetPayCode
                            rDetailRow("TSAmt") = holdRec.UtrdRetTsAmt
                            rDetailRow("VdNo") = holdRec.UtrdVdNo
                            ' Rows are added in the order the records arrive from the server.
                            _holdRetDetailData.RetDetailTable.Rows.Add(rDetailRow)
                            ' Accepting changes after each add marks the loaded rows Unchanged, so
                            ' UpdateData sends only rows the user later adds, edits or deletes.
                            _holdRetDetailData.RetDetailTable.AcceptChanges()
                        Next
                    ' Statuses "04", "05" and anything else set the error, so a detail lookup with
                    ' no records found returns False.
                    Case "04"
                        ' DB error
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case "05"  ' record not found
                        ' No Action
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case Else
                        ' unexpected response... handled with DB error
                        _hadDBError = True
                        _holdDBError = strInfo
                End Select
            Catch ex As Exception
                ' Ignore
            End Try

            ' Releases the wait loop in GetRetDetailRecord.
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Sends the changed rows of holdData.RetDetailTable as option "04"; RetDetailData.UpdateData
    ''' builds the payload, which holds a count header followed by one record and action code per
    ''' changed row.
    ''' </summary>
    Friend Shared Function UpdateRetDetailRecord(ByRef holdData As RetDetailData) As Boolean
        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' Must come before the command is built below, because UpdateData reads the table from
        ' _holdRetDetailData.
        _holdRetDetailData = holdData
        _holdDBError = ""
        _hadDBError = False

        ' Raised before the send so the wait loop below holds until a final status or the timeout.
        _IsProcessing = True

        ' No caching: only a status reply is expected.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' NotifyProcessCommand delivers interim and final status messages to the handler.
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetDetailRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Fund, employee TS and USRS type for added and changed rows come from _holdRetSystemData,
        ' so GetRetSystemRecord should run first; otherwise the lookups fall back to their
        ' defaults.
        _mySocket.CommandInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_mySocket.TaskInfo, "14", "04", "00", "N", holdData.UpdateData)

        ' send command to future server
        _mySocket.SendCommand(_mySocket.TaskInfo, _mySocket.CommandInfo)

        ' wait for calls to complete and release control
        While _IsProcessing
            Application.DoEvents()
        End While

        ' remove delegates
        Try : RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetDetailRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch e As Exception : End Try

        ' return what we got
        If _hadDBError Then holdData.DBError = _holdDBError
        ' Read before the outer call's saved state is restored.
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function

    ''' <summary>
    ''' Tracks the status of an option "04" reply the same way as ProcessUpdateRetMasterRecord:
    ''' interim statuses keep waiting, "03" succeeds, and everything else fails with the server
    ''' text.
    ''' </summary>
    Private Shared Sub ProcessUpdateRetDetailRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "14" And MH.strOption = "04" Then


            Select Case MH.strStatus
                ' Statuses "01" and "02" leave the caller waiting for a later message.
                Case "01"
                    _IsProcessing = True
                Case "02"
                    _IsProcessing = True
                ' Success clears the error flag explicitly and releases the caller.
                Case "03"
                    _IsProcessing = False
                    _hadDBError = False
                ' Failure also releases the caller so it can copy the server text into DBError.
                Case "04"
                    ' DB error
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                Case Else
                    ' unexpected response... handled with DB error
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
            End Select

        End If
    End Sub

    ''' <summary>
    ''' This handler is shared by all five calls, so it removes every handler whichever call is
    ''' waiting. It clears the wait flag and sets _hadDBError, so the caller reports a failure.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        ' remove delegates

        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetSystemRecord : Catch e As Exception : End Try
        ' Every handler this class may have attached is removed, since this one handler cannot
        ' tell which call is waiting.
        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetMasterRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetMasterRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetDetailRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord : Catch e As Exception : End Try
        Try : RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout : Catch e As Exception : End Try

        ' GetRetMasterRecord, UpdateRetMasterRecord, GetRetDetailRecord and UpdateRetDetailRecord
        ' copy this message into the caller's DBError.
        _hadDBError = True
        _holdDBError = "The server did not respond."

        ' cause code to drop through in calling procedures
        _IsProcessing = False
    End Sub

#End Region

    ''' <summary>
    ''' Carries the district and SSN key for the system lookup and receives the decoded reply:
    ''' system code, fund, message, effective and audit details, five flat rates and a ten-entry
    ''' rate table.
    ''' </summary>
    Public Class RetSystemData

        ''' <summary>
        ''' GetRetSystemRecord never writes this field; its failures show only in the returned
        ''' Boolean.
        ''' </summary>
        Public DBError As String = ""
        Public District As String = ""
        Public SSN As String = ""
        Public RetSystem As String = ""
        Public Fund As String = ""
        Public Message As String = ""

        Public TXUTRET_EFF_DATE As String = ""
        Public TXUTRET_AUDIT_DATE As String = ""
        Public TXUTRET_AUDIT_ID As String = ""
        Public TXUTRET_COMMENT As String = ""

        Public TXUTRET_CE_RATE As Double = 0
        Public TXUTRET_CR_RATE As Double = 0
        Public TXUTRET_NE_RATE As Double = 0
        Public TXUTRET_NR_RATE As Double = 0
        Public TXUTRET_NR_401K_RATE As Double = 0

        Public TXUTRET_RATE_TABLE_VALID As String = ""
        ''' <summary>
        ''' Declared with upper bound 9, so it has 10 entries, index 0 to 9, matching the decoding
        ''' loop in FromString.
        ''' </summary>
        Public TXUTRET_RATE_TABLE(9) As TXUTRET_RATES

        ''' <summary>
        ''' Set when any table entry has a numeric system code; the lookups in RetDetailData skip
        ''' the table scan while it is False.
        ''' </summary>
        Public TXURET_HAS_TABLE_DATA As Boolean = False

        ''' <summary>
        ''' One row of the rate table; the entry's RS is matched against a detail row's system code
        ''' to find its fund, employee TS and USRS type.
        ''' </summary>
        Public Structure TXUTRET_RATES
            Public TXUTRET_X_RS As String
            Public TXUTRET_X_SDED As String
            Public TXUTRET_X_EE_RATE As Double
            Public TXUTRET_X_BO_RATE As Double
            Public TXUTRET_X_ER_RATE As Double
            Public TXUTRET_X_401K_RATE As Double
            Public TXUTRET_X_457_RATE As Double
            Public TXUTRET_X_OTH_RATE As Double
            Public TXUTRET_X_FUND As String
            Public TXUTRET_X_USRS_TYPE As String
            Public TXUTRET_X_EE_TS As String
        End Structure

        ''' <summary>
        ''' Builds the 32-character request key; the other two data classes build the same key the
        ''' same way.
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Starts from 32 spaces and overwrites positions 1 to 3 with the district and 4 to 12
            ' with the SSN, so positions 13 to 32 stay blank. Inputs longer than their fields are
            ' cut to 3 and 9 characters by the Mid statement.
            Dim holdRec As String = Space(32)
            Mid(holdRec, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdRec, 4, 9) = SSN.PadLeft(9, "0"c)
            Return holdRec
        End Function

        ''' <summary>
        ''' Decodes one reply record by position. Any exception is swallowed, so fields decoded
        ''' before the failure keep their new values and the rest keep their old ones.
        ''' </summary>
        Public Sub FromString(ByVal theString As String)
            Try

                ' A blank or empty record returns at once and leaves every field as it was.
                If String.IsNullOrEmpty(Trim(theString)) Then Return
                Dim holdTable As New TELTANORSystem.Databases.PERPAY.TXUTRET
                ' Layout: positions 1 to 2 system code, 3 to 6 fund, 7 to 86 message, then a
                ' TXUTRET record from position 87 of the size reported for the proxy's data type.
                RetSystem = Mid(theString, 1, 2)
                Fund = Mid(theString, 3, 4)
                Message = Mid(theString, 7, 80).Trim
                ' The embedded table record is decoded by the TXUTRET type itself using the
                ' proxy's data type.
                holdTable = holdTable.FromString(Mid(theString, 87, TELTANORSystem.Databases.PERPAY.TXUTRET.GetSize(_MySocketProxy.ServerDataType)), _MySocketProxy.ServerDataType)
                ' Both dates go through getMMDDYYYYFromDate before they are stored.
                TXUTRET_EFF_DATE = getMMDDYYYYFromDate(holdTable.TxutretEffDate)
                TXUTRET_AUDIT_DATE = getMMDDYYYYFromDate(holdTable.TxutretAuditDate)
                TXUTRET_AUDIT_ID = holdTable.TxutretAuditId
                TXUTRET_COMMENT = holdTable.TxutretComment

                TXUTRET_CE_RATE = holdTable.TxutretCeRate
                TXUTRET_CR_RATE = holdTable.TxutretCrRate
                TXUTRET_NE_RATE = holdTable.TxutretNeRate
                TXUTRET_NR_RATE = holdTable.TxutretNrRate
                TXUTRET_NR_401K_RATE = holdTable.TxutretNr401kRate

                TXUTRET_RATE_TABLE_VALID = holdTable.TxutretRateTableValid

                ' Walks all 10 entries of both tables by the same index.
                For x As Integer = 0 To 9
                    With TXUTRET_RATE_TABLE(x)
                        .TXUTRET_X_RS = holdTable.TxutretXRs(x)
                        ' Only ever set to True here, never back to False, so once an instance has
                        ' seen a numeric system code the flag stays True across later decodes.
                        If IsNumeric(.TXUTRET_X_RS) Then
                            TXURET_HAS_TABLE_DATA = True
                        End If
                        ' String fields are copied directly; the six rate fields below are
                        ' converted one by one.
                        .TXUTRET_X_SDED = holdTable.TxutretXSded(x)
                        ' Each rate has its own Try so a value that fails to convert becomes 0
                        ' without losing the other rates for that entry.
                        Try
                            .TXUTRET_X_EE_RATE = holdTable.TxutretXEeRate(x)
                        Catch ex As Exception
                            .TXUTRET_X_EE_RATE = 0
                        End Try
                        Try
                            .TXUTRET_X_BO_RATE = holdTable.TxutretXBoRate(x)
                        Catch ex As Exception
                            .TXUTRET_X_BO_RATE = 0
                        End Try
                        Try
                            .TXUTRET_X_ER_RATE = holdTable.TxutretXErRate(x)
                        Catch ex As Exception
                            .TXUTRET_X_ER_RATE = 0
                        End Try
                        Try
                            .TXUTRET_X_401K_RATE = holdTable.TxutretX401kRate(x)
                        Catch ex As Exception
                            .TXUTRET_X_401K_RATE = 0
                        End Try
                        Try
                            .TXUTRET_X_457_RATE = holdTable.TxutretX457Rate(x)
                        Catch ex As Exception
                            .TXUTRET_X_457_RATE = 0
                        End Try
                        Try
                            .TXUTRET_X_OTH_RATE = holdTable.TxutretXOthRate(x)
                        Catch ex As Exception
                            .TXUTRET_X_OTH_RATE = 0
                        End Try
                        ' Fund, USRS type and employee TS are what GetFund, GetUsrsType and
                        ' GetEeTs return for a matching system code.
                        .TXUTRET_X_FUND = holdTable.TxutretXFund(x)
                        .TXUTRET_X_USRS_TYPE = holdTable.TxutretXUsrsType(x)
                        .TXUTRET_X_EE_TS = holdTable.TxutretXEeTs(x)
                    End With
                Next

            Catch ex As Exception
                ' Ignore
            End Try
        End Sub


    End Class

    ''' <summary>
    ''' Holds the district and SSN key for master requests, the D_UT_RET_MASTER record filled by a
    ''' get, and the add-or-change choice used when the record is sent back.
    ''' </summary>
    Public Class RetMasterData

        ''' <summary>
        ''' Replaced by ProcessGetRetMasterRecord on a successful get and serialized by UpdateData
        ''' on an update.
        ''' </summary>
        Public Record As New TELTANORSystem.Databases.RETSYS.D_UT_RET_MASTER

        Public DBError As String = ""
        Public District As String = ""
        Public SSN As String = ""

        ''' <summary>
        ''' Defaults to Change, so an update sends "C" unless the caller sets Add.
        ''' </summary>
        Public UpdateType As TypeOfUpdate = TypeOfUpdate.Change

        ''' <summary>
        ''' Same 32-character district and SSN key as RetSystemData.ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim holdRec As String = Space(32)
            Mid(holdRec, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdRec, 4, 9) = SSN.PadLeft(9, "0"c)
            Return holdRec
        End Function

        ''' <summary>
        ''' Chooses the trailing letter written by UpdateData.
        ''' </summary>
        Public Enum TypeOfUpdate
            Add = 0
            Change = 1
        End Enum

        ''' <summary>
        ''' Serializes Record for the proxy's data type and adds a single letter, "A" for Add and
        ''' "C" otherwise, so the payload is one character longer than the record text.
        ''' </summary>
        Public Function UpdateData() As String
            Dim holdData As String = ""

            ' The record is serialized with the same data type used to decode replies.
            holdData = Record.AsString(_MySocketProxy.ServerDataType)

            ' Any UpdateType other than Add, which with this enum means Change, gives "C".
            If UpdateType = TypeOfUpdate.Add Then
                holdData &= "A"
            Else
                holdData &= "C"
            End If

            Return holdData
        End Function

    End Class

    ''' <summary>
    ''' Holds the district and SSN key for detail requests, the table of formatted rows filled by a
    ''' get, and the highest sequence number seen, which GetNextSeqNum uses to number new rows.
    ''' </summary>
    Public Class RetDetailData

        Public DBError As String = ""
        Public District As String = ""
        Public SSN As String = ""
        ''' <summary>
        ''' No initializer; the get handler compares each row's system code against it to set the
        ''' "Different" marker.
        ''' </summary>
        Public CurrentRetSys As String
        ''' <summary>
        ''' Built by GetRetDetailRecord and filled by its handler; UpdateData reads each row's state
        ''' to decide what to send.
        ''' </summary>
        Public RetDetailTable As System.Data.DataTable = Nothing
        ''' <summary>
        ''' Raised by ProcessGetRetDetailRecord to the largest sequence number loaded and increased
        ''' by GetNextSeqNum.
        ''' </summary>
        Public HighestSeqNum As Integer = 0

        ''' <summary>
        ''' Same 32-character district and SSN key as the other data classes.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim holdRec As String = Space(32)
            Mid(holdRec, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdRec, 4, 9) = SSN.PadLeft(9, "0"c)
            Return holdRec
        End Function


        ''' <summary>
        ''' Builds the update payload: a 35-character header holding district in positions 1 to 3,
        ''' SSN in 4 to 12 and a three-digit change count in 13 to 15, then one detail record plus a
        ''' two-character action code for each deleted, added or modified row. Unchanged rows are
        ''' skipped.
        ''' </summary>
        Public Function UpdateData() As String
            Dim currentCount As Integer = 0
            ' Three characters longer than the request key, to make room for the count written
            ' after the loop.
            Dim holdRec As String = Space(35)
            Mid(holdRec, 1, 3) = District.PadLeft(3, "0"c)
            Mid(holdRec, 4, 9) = SSN.PadLeft(9, "0"c)

            ' Reads the table held in _holdRetDetailData; UpdateRetDetailRecord sets that field to
            ' this same object just before it builds the command.
            For Each uRow As System.Data.DataRow In _holdRetDetailData.RetDetailTable.Rows

                ' Row states come from the DataTable's change tracking; rows loaded by the get
                ' handler were accepted and are Unchanged.
                Select Case uRow.RowState

                    ' Deleted rows are read through their Original version, because a deleted
                    ' DataRow has no Current values to read.
                    Case System.Data.DataRowState.Deleted
                        ' delete this record
                        currentCount += 1
                        ' A fresh record for each row, so no values carry over between rows.
                        Dim holdDBRec As New TELTANORSystem.Databases.RETSYS.D_UT_RET_DETAIL
                        ' Both SSN field pairs get the same values: "0" and this object's SSN.
                        holdDBRec.UtrdSsn0 = "0"
                        holdDBRec.UtrdSsn = SSN
                        holdDBRec.UtrdSsn02 = "0"
                        holdDBRec.UtrdSsn2 = SSN
                        ' The report and service year both come from RptYear, and both months from
                        ' RptMonth, padded to two digits: "7" becomes "07".
                        holdDBRec.UtrdRepYear = uRow("RptYear", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdRepMonth = uRow("RptMonth", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdWrNo = uRow("WrNo", System.Data.DataRowVersion.Original).ToString
                        holdDBRec.UtrdDiNo = District
                        ' The padded text is converted back with CType, so "07" becomes 7; this
                        ' conversion has no Try of its own.
                        holdDBRec.UtrdSeqNo = CType(uRow("SeqNo", System.Data.DataRowVersion.Original), Integer)
                        holdDBRec.UtrdRetAcctCode = uRow("AC", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdServYear = uRow("RptYear", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdServMonth = uRow("RptMonth", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdRetPayCode = uRow("PayCode", System.Data.DataRowVersion.Original).ToString
                        ' Each amount converts inside its own Try, so a blank or non-numeric cell
                        ' becomes 0; an empty string fails the Double conversion and gives 0.
                        Try
                            holdDBRec.UtrdPayGross = CType(uRow("PayrollGross", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdPayGross = 0
                        End Try
                        Try
                            holdDBRec.UtrdAdjGross = CType(uRow("PaylineRetGross", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdAdjGross = 0
                        End Try
                        Try
                            holdDBRec.UtrdTaxGross = CType(uRow("PayrollTaxableGross", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdTaxGross = 0
                        End Try
                        holdDBRec.UtrdRetContCode = uRow("CC", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        Try
                            holdDBRec.UtrdRetContAmt = CType(uRow("EmployeeContribution", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRetContAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdBoContAmt = CType(uRow("EmployerPaidContribution", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdBoContAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdRetTsAmt = CType(uRow("TSAmt", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRetTsAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdRate = CType(uRow("HourlyRate", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRate = 0
                        End Try

                        Try
                            holdDBRec.UtrdUnits = CType(uRow("HoursWorked", System.Data.DataRowVersion.Original), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdUnits = 0
                        End Try

                        ' System code padded to two characters and voucher number to four, so "5"
                        ' becomes "05" and "12" becomes "0012".
                        holdDBRec.UtrdRetSystem = uRow("RS", System.Data.DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdVdNo = uRow("VdNo", System.Data.DataRowVersion.Original).ToString.PadLeft(4, "0"c)
                        ' Deleted rows send empty fund, employee TS and USRS type without looking
                        ' them up; added and changed rows look them up from the system data.
                        holdDBRec.UtrdFund = ""
                        holdDBRec.UtrdEeTs = ""
                        holdDBRec.UtrdUsrsType = ""

                        ' "Y" after trimming gives "1"; anything else, including blank, gives "0".
                        If uRow("ExRt", System.Data.DataRowVersion.Original).ToString.Trim = "Y" Then
                            holdDBRec.UtrdExemptFlag = "1"
                        Else
                            holdDBRec.UtrdExemptFlag = "0"
                        End If

                        If uRow("OA", System.Data.DataRowVersion.Original).ToString.Trim = "Y" Then
                            holdDBRec.UtrdOther401k = "1"
                        Else
                            holdDBRec.UtrdOther401k = "0"
                        End If

                        ' Serialized with the proxy's data type; the two-character code that
                        ' follows tells the server what to do with this record.
                        holdRec &= holdDBRec.AsString(_MySocketProxy.ServerDataType)
                        ' "D " marks a delete; added rows get "A " and modified rows get "C ".
                        holdRec &= "D "

                    ' Added rows exist only in their Current version, so every read below uses
                    ' Current.
                    Case System.Data.DataRowState.Added
                        ' add this record
                        currentCount += 1
                        ' Built the same way as a deleted row, except for the version read, the
                        ' system-based lookups and the cleared audit id.
                        Dim holdDBRec As New TELTANORSystem.Databases.RETSYS.D_UT_RET_DETAIL
                        holdDBRec.UtrdSsn0 = "0"
                        holdDBRec.UtrdSsn = SSN
                        holdDBRec.UtrdSsn02 = "0"
                        holdDBRec.UtrdSsn2 = SSN
                        ' Year and month are padded to two digits as for deleted rows.
                        holdDBRec.UtrdRepYear = uRow("RptYear", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdRepMonth = uRow("RptMonth", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdWrNo = uRow("WrNo", System.Data.DataRowVersion.Current).ToString
                        holdDBRec.UtrdDiNo = District
                        ' A sequence number is needed for an added row; GetNextSeqNum supplies one
                        ' that is higher than any loaded.
                        holdDBRec.UtrdSeqNo = CType(uRow("SeqNo", System.Data.DataRowVersion.Current), Integer)
                        holdDBRec.UtrdRetAcctCode = uRow("AC", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdServYear = uRow("RptYear", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdServMonth = uRow("RptMonth", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdRetPayCode = uRow("PayCode", System.Data.DataRowVersion.Current).ToString
                        ' Failed or blank amount conversions become 0, as for deleted rows.
                        Try
                            holdDBRec.UtrdPayGross = CType(uRow("PayrollGross", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdPayGross = 0
                        End Try
                        Try
                            holdDBRec.UtrdAdjGross = CType(uRow("PaylineRetGross", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdAdjGross = 0
                        End Try
                        Try
                            holdDBRec.UtrdTaxGross = CType(uRow("PayrollTaxableGross", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdTaxGross = 0
                        End Try
                        holdDBRec.UtrdRetContCode = uRow("CC", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        Try
                            holdDBRec.UtrdRetContAmt = CType(uRow("EmployeeContribution", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRetContAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdBoContAmt = CType(uRow("EmployerPaidContribution", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdBoContAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdRetTsAmt = CType(uRow("TSAmt", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRetTsAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdRate = CType(uRow("HourlyRate", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRate = 0
                        End Try

                        Try
                            holdDBRec.UtrdUnits = CType(uRow("HoursWorked", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdUnits = 0
                        End Try

                        ' The padded system code is what the three lookups below match against the
                        ' rate table entries.
                        holdDBRec.UtrdRetSystem = uRow("RS", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdVdNo = uRow("VdNo", System.Data.DataRowVersion.Current).ToString.PadLeft(4, "0"c)

                        ' The lookups read _holdRetSystemData, so the fund, employee TS and USRS
                        ' type reflect the last GetRetSystemRecord call; without one they return
                        ' their defaults.
                        holdDBRec.UtrdFund = GetFund(holdDBRec.UtrdRetSystem)
                        holdDBRec.UtrdEeTs = GetEeTs(holdDBRec.UtrdRetSystem)
                        holdDBRec.UtrdUsrsType = GetUsrsType(holdDBRec.UtrdRetSystem)

                        If uRow("ExRt", System.Data.DataRowVersion.Current).ToString.Trim = "Y" Then
                            holdDBRec.UtrdExemptFlag = "1"
                        Else
                            holdDBRec.UtrdExemptFlag = "0"
                        End If

                        If uRow("OA", System.Data.DataRowVersion.Current).ToString.Trim = "Y" Then
                            holdDBRec.UtrdOther401k = "1"
                        Else
                            holdDBRec.UtrdOther401k = "0"
                        End If

                        ' The audit id is cleared only for added rows; deleted and modified rows
                        ' leave it as the new record object has it.
                        holdDBRec.UtrdAuditId = ""

                        ' "A " marks the added record for the server.
                        holdRec &= holdDBRec.AsString(_MySocketProxy.ServerDataType)
                        holdRec &= "A "


                    ' Modified rows send their Current values; their Original values are not sent,
                    ' so the server has to match the record by the values sent.
                    Case System.Data.DataRowState.Modified
                        ' edit this record
                        currentCount += 1
                        ' Built the same way as an added row, with the same lookups but without
                        ' clearing the audit id.
                        Dim holdDBRec As New TELTANORSystem.Databases.RETSYS.D_UT_RET_DETAIL
                        holdDBRec.UtrdSsn0 = "0"
                        holdDBRec.UtrdSsn = SSN
                        holdDBRec.UtrdSsn02 = "0"
                        holdDBRec.UtrdSsn2 = SSN
                        holdDBRec.UtrdRepYear = uRow("RptYear", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdRepMonth = uRow("RptMonth", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdWrNo = uRow("WrNo", System.Data.DataRowVersion.Current).ToString
                        holdDBRec.UtrdDiNo = District
                        holdDBRec.UtrdSeqNo = CType(uRow("SeqNo", System.Data.DataRowVersion.Current), Integer)
                        holdDBRec.UtrdRetAcctCode = uRow("AC", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdServYear = uRow("RptYear", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdServMonth = uRow("RptMonth", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdRetPayCode = uRow("PayCode", System.Data.DataRowVersion.Current).ToString
                        Try
                            holdDBRec.UtrdPayGross = CType(uRow("PayrollGross", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdPayGross = 0
                        End Try
                        Try
                            holdDBRec.UtrdAdjGross = CType(uRow("PaylineRetGross", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdAdjGross = 0
                        End Try
                        Try
                            holdDBRec.UtrdTaxGross = CType(uRow("PayrollTaxableGross", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdTaxGross = 0
                        End Try
                        holdDBRec.UtrdRetContCode = uRow("CC", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        Try
                            holdDBRec.UtrdRetContAmt = CType(uRow("EmployeeContribution", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRetContAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdBoContAmt = CType(uRow("EmployerPaidContribution", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdBoContAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdRetTsAmt = CType(uRow("TSAmt", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRetTsAmt = 0
                        End Try

                        Try
                            holdDBRec.UtrdRate = CType(uRow("HourlyRate", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdRate = 0
                        End Try

                        Try
                            holdDBRec.UtrdUnits = CType(uRow("HoursWorked", System.Data.DataRowVersion.Current), Double)
                        Catch ex As Exception
                            holdDBRec.UtrdUnits = 0
                        End Try

                        holdDBRec.UtrdRetSystem = uRow("RS", System.Data.DataRowVersion.Current).ToString.PadLeft(2, "0"c)
                        holdDBRec.UtrdVdNo = uRow("VdNo", System.Data.DataRowVersion.Current).ToString.PadLeft(4, "0"c)

                        ' The fund and types are looked up again from the system code, so changing
                        ' RS on a row also changes these three fields.
                        holdDBRec.UtrdFund = GetFund(holdDBRec.UtrdRetSystem)
                        holdDBRec.UtrdEeTs = GetEeTs(holdDBRec.UtrdRetSystem)
                        holdDBRec.UtrdUsrsType = GetUsrsType(holdDBRec.UtrdRetSystem)

                        If uRow("ExRt", System.Data.DataRowVersion.Current).ToString.Trim = "Y" Then
                            holdDBRec.UtrdExemptFlag = "1"
                        Else
                            holdDBRec.UtrdExemptFlag = "0"
                        End If

                        If uRow("OA", System.Data.DataRowVersion.Current).ToString.Trim = "Y" Then
                            holdDBRec.UtrdOther401k = "1"
                        Else
                            holdDBRec.UtrdOther401k = "0"
                        End If

                        ' "C " marks the changed record for the server.
                        holdRec &= holdDBRec.AsString(_MySocketProxy.ServerDataType)
                        holdRec &= "C "

                End Select

            Next

            ' The count is written over positions 13 to 15 only after the loop, once all changed
            ' rows are known: two changed rows give "002", and no changes give "000" with no
            ' records after the header.
            Mid(holdRec, 13, 3) = currentCount.ToString.PadLeft(3, "0"c)

            ' The header, the concatenated records and their action codes are returned as one
            ' string.
            Return holdRec

        End Function

        ''' <summary>
        ''' Returns the fund of the last rate table entry whose system code equals RS, or "0000"
        ''' when there is no table data or no match. An exception, for example when no system lookup
        ''' has run yet, is caught and the default is returned.
        ''' </summary>
        Private Function GetFund(ByVal RS As String) As String
            ' Default used when nothing matches or the lookup fails.
            Dim retVal As String = "0000"
            Try
                ' Depends on GetRetSystemRecord having filled _holdRetSystemData earlier.
                If _holdRetSystemData.TXURET_HAS_TABLE_DATA Then
                    For Each tRow As RetSystemData.TXUTRET_RATES In _holdRetSystemData.TXUTRET_RATE_TABLE
                        ' The loop does not stop at a match, so if two entries share a system code
                        ' the later one wins.
                        If tRow.TXUTRET_X_RS = RS Then retVal = tRow.TXUTRET_X_FUND
                    Next
                End If
            Catch ex As Exception
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Same scan as GetFund for the employee TS value; the default is a single space.
        ''' </summary>
        Private Function GetEeTs(ByVal RS As String) As String
            Dim retVal As String = " "
            Try
                If _holdRetSystemData.TXURET_HAS_TABLE_DATA Then
                    For Each tRow As RetSystemData.TXUTRET_RATES In _holdRetSystemData.TXUTRET_RATE_TABLE
                        ' The loop keeps going after a match, so the last matching entry's value
                        ' is returned.
                        If tRow.TXUTRET_X_RS = RS Then retVal = tRow.TXUTRET_X_EE_TS
                    Next
                End If
            Catch ex As Exception
            End Try
            Return retVal
        End Function


        ''' <summary>
        ''' Same scan as GetFund for the USRS type; the default is a single space.
        ''' </summary>
        Private Function GetUsrsType(ByVal RS As String) As String
            Dim retVal As String = " "
            Try
                If _holdRetSystemData.TXURET_HAS_TABLE_DATA Then
                    For Each tRow As RetSystemData.TXUTRET_RATES In _holdRetSystemData.TXUTRET_RATE_TABLE
                        If tRow.TXUTRET_X_RS = RS Then retVal = tRow.TXUTRET_X_USRS_TYPE
                    Next
                End If
            Catch ex As Exception
            End Try
            Return retVal
        End Function

        ''' <summary>
        ''' Raises HighestSeqNum and returns it padded to two digits: 4 becomes 5 and the result is
        ''' "05". Each call uses up a number even if the caller discards it.
        ''' </summary>
        Public Function GetNextSeqNum() As String
            ' Incremented before it is returned, so the first new row after a load numbered up to
            ' 9 gets 10.
            HighestSeqNum += 1
            Return HighestSeqNum.ToString.PadLeft(2, "0"c)
        End Function

    End Class

End Class

Imports NV = TELTANORSystem.NumericValidationEnum
Imports DT = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.DatabaseTableID
Imports FT = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.FieldDataTypeEnum
Imports FA = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ProfileFieldAction
Imports E = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.FieldDisplayEditModeEnum
Imports FN = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ProfileFieldNameList
Imports DB = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.DatabaseTableList
Imports FV = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.FieldValidationEnum
Imports S = TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo
Imports Q = TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases
Imports System.Windows.Forms
Imports PP = TELTANORSystem.Databases.PERPAY

Partial Public NotInheritable Class GlobalServerCalls

#Region " Pay Schedule Local Routines"

    ''' <summary>
    ''' Receive handler for the command "12" / option "13" request. It splits the cached raw records
    ''' into fixed-size pay schedule records and parses each one into _GetLinkedPaySchedulesResult.
    ''' It clears _IsProcessing whenever a response with that command and option arrives, which ends
    ''' the caller's wait loop.
    ''' </summary>
    Private Shared Sub ProcessGetLinkedPaySchedules(ByVal sender As Object,
                                                    ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                    ByVal strInfo As String,
                                                    ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim _Records() As String = Nothing
        ' _SCB is shared by every request in this class, so responses carrying another command or
        ' option are ignored here and left for their own handler.
        If MH.strCmd = "12" AndAlso MH.strOption = "13" Then
            Select Case MH.strStatus
                Case STR_03
                    ' Handlers are unsubscribed only for the STR_03 and STR_04 statuses. Any other
                    ' status leaves them attached, although _IsProcessing is still cleared below.
                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                    _Records = _SCB.Records
                    ' If the first cached record slot is Nothing, nothing was received and the
                    ' result array is left as it was.
                    If _Records(LBound(_Records)) Is Nothing = False Then
                        Dim _SplitRecords As String()
                        ' The record width depends on the server data type. "MPE" uses
                        ' BUFFERSIZEMPE and every other value uses BUFFERSIZEQDBI, so the same raw
                        ' buffer splits into a different number of records on each server type.
                        If _MySocketProxy.ServerDataType.Trim = "MPE" Then
                            _SplitRecords = modGlobal.SplitRecords(_Records, PAY_SCHEDULE_RECORD.BUFFERSIZEMPE)
                        Else
                            _SplitRecords = modGlobal.SplitRecords(_Records, PAY_SCHEDULE_RECORD.BUFFERSIZEQDBI)
                        End If

                        ' UBound sizing gives the result exactly one slot per split record. For
                        ' example, 3 split records give UBound 2 and three slots indexed 0 to 2.
                        ReDim _GetLinkedPaySchedulesResult(UBound(_SplitRecords))
                        Dim _Rec_Count As Integer = 0

                        ' A parse failure exits the loop silently. Slots before the failing record
                        ' stay filled and later slots stay Nothing.
                        Try
                            For Each _Rec As String In _SplitRecords
                                _GetLinkedPaySchedulesResult(_Rec_Count) = PAY_SCHEDULE_RECORD.FromString(_Rec)
                                _Rec_Count += 1
                            Next _Rec
                        Catch ex As Exception

                        End Try

                    End If

                Case STR_04
                    RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetLinkedPaySchedules
                    RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            End Select

            ' The synchronous caller spins until this flag drops.
            _IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds _PayScheduleDataTable with KeyCol/Description columns and requests pay schedules
    ''' for the user's year. It blocks until ProcessPayScheduleRecord fills the table. The return
    ''' value is always an empty string, so callers read the shared table rather than the result.
    ''' </summary>
    Public Shared Function GetPayScheduleRecords(ByRef SearchSocket As TELTANORSocketProxy) As String

        ' Record caching is switched on and the cache emptied so that the handler sees only this
        ' request's records.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        Dim KeyCol As New DataColumn("KeyCol")
        Dim DescriptionCol As New DataColumn("Description")
        Dim keys(1) As DataColumn

        ' The primary key is cleared first because a DataTable will not remove columns that belong
        ' to its primary key, so Columns.Clear would fail otherwise.
        _PayScheduleDataTable.PrimaryKey = Nothing
        _PayScheduleDataTable.Clear()
        _PayScheduleDataTable.Columns.Clear()

        _PayScheduleDataTable.Columns.Add(KeyCol)
        _PayScheduleDataTable.Columns.Add(DescriptionCol)

        keys(0) = KeyCol
        _PayScheduleDataTable.PrimaryKey = keys

        ' Other code can check this flag to see that the table's column layout is in place.
        _PayScheduleColumnsAdded = True

        Dim _searchstr As String = ""

        Try
            ' The search value is the full year followed by six spaces. If getFullYear throws, the
            ' empty string initialised above is sent instead.
            _searchstr = getFullYear(TELTANORClass.UserYear) & Space(6)
        Catch ex As Exception

        End Try

        ' The handlers are added without a prior RemoveHandler. Each call therefore subscribes
        ' once more, and the handler's own RemoveHandler takes off one subscription per response.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim SendTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(SendTaskInfo, New TELTANORDataStructures.ServerCommandInfo(SendTaskInfo, "12", "21", "00", "N", _searchstr))

        ' DoEvents pumps the Windows message loop so the socket callback can run on this thread
        ' and set _IsProcessing to False.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return ""

    End Function

    ''' <summary>
    ''' Handles the command "12" / option "21" response. Each record is parsed as an M_PAY_SCHEDULE
    ''' and added as a row keyed by MpsPaySched with MpsPaySchedDesc as its description.
    ''' </summary>
    Public Shared Sub ProcessPayScheduleRecord(ByVal sender As Object,
                                               ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                               ByVal strInfo As String,
                                               ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "12" And MH.strOption = "21" Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim _Records() As String
            Dim _SplitRecords() As String

            Dim _Row As DataRow
            _Records = _SCB.Records

            ' With no records the table stays empty and the wait is released at once.
            If _Records(LBound(_Records)) Is Nothing Then
                _IsProcessing = False
                Return
            End If

            ' The raw buffer is cut using the record size reported in the response header, not a
            ' local constant.
            _SplitRecords = SplitRecords(_Records, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case STR_03
                        ' Each split record is trimmed to the structure size for the current
                        ' server data type before parsing, so any bytes past that size are
                        ' ignored.
                        Dim _recSize As Integer = PERPAY.M_PAY_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)

                        For i As Integer = 0 To UBound(_SplitRecords)
                            Dim _PaySchedule As New PERPAY.M_PAY_SCHEDULE
                            _PaySchedule = _PaySchedule.FromString(Mid(_SplitRecords(i), 1, _recSize), _MySocketProxy.ServerDataType)
                            _Row = _PayScheduleDataTable.NewRow
                            _Row("KeyCol") = _PaySchedule.MpsPaySched
                            _Row("Description") = _PaySchedule.MpsPaySchedDesc
                            ' KeyCol is the primary key, so a repeated MpsPaySched value raises an
                            ' exception. The empty Catch below absorbs it, and the rows after the
                            ' duplicate are not added.
                            _PayScheduleDataTable.Rows.Add(_Row)
                        Next i

                    Case STR_04
                        'no data
                    Case "05"
                        'end of records
                End Select

            Catch ex As Exception

            End Try

            _IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Variant of GetPayScheduleRecords that sends command "12" / option "05" to a different task.
    ''' It passes the raw UserYear as the search value and leaves record parsing to
    ''' ProcessPayScheduleShortRecords, which slices fields by position.
    ''' </summary>
    Public Shared Function GetPayScheduleShortRecords(ByRef SearchSocket As TELTANORSocketProxy) As String

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        Dim KeyCol As New DataColumn("KeyCol")
        Dim DescriptionCol As New DataColumn("Description")
        Dim keys(1) As DataColumn

        _PayScheduleDataTable.PrimaryKey = Nothing
        _PayScheduleDataTable.Clear()
        _PayScheduleDataTable.Columns.Clear()

        _PayScheduleDataTable.Columns.Add(KeyCol)
        _PayScheduleDataTable.Columns.Add(DescriptionCol)

        keys(0) = KeyCol
        _PayScheduleDataTable.PrimaryKey = keys

        _PayScheduleColumnsAdded = True

        Dim _searchstr As String = TELTANORClass.UserYear

        ' Removing before adding keeps exactly one subscription, even if an earlier request never
        ' reached its handler.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim SendTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
        SearchSocket.SendCommand(SendTaskInfo, New TELTANORDataStructures.ServerCommandInfo(SendTaskInfo, "12", "05", "00", "N", _searchstr))

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return ""

    End Function

    ''' <summary>
    ''' Fills _PayScheduleDataTable from the option "05" response. Instead of a structure parser, it
    ''' reads fixed character positions from each record.
    ''' </summary>
    Public Shared Sub ProcessPayScheduleShortRecords(ByVal sender As Object,
                                               ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                               ByVal strInfo As String,
                                               ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "12" And MH.strOption = "05" Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPayScheduleShortRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim _Records() As String
            Dim _SplitRecords() As String

            Dim _Row As DataRow
            _Records = _SCB.Records

            If _Records(LBound(_Records)) Is Nothing Then
                _IsProcessing = False
                Return
            End If

            _SplitRecords = SplitRecords(_Records, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case STR_03

                        Dim _recSize As Integer = PERPAY.M_PAY_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)
                        Dim _ps As String
                        For i As Integer = 0 To UBound(_SplitRecords)
                            ' The record is first limited to the M_PAY_SCHEDULE size. Characters 3
                            ' to 8 become the key and 9 to 38 the description, so in a record
                            ' "XX123456Weekly..." the key is "123456".
                            _ps = Mid(_SplitRecords(i), 1, _recSize)
                            _Row = _PayScheduleDataTable.NewRow
                            _Row("KeyCol") = Mid(_ps, 3, 6)
                            _Row("Description") = Mid(_ps, 9, 30)
                            _PayScheduleDataTable.Rows.Add(_Row)
                        Next i

                    Case STR_04
                        'no data
                    Case "05"
                        'end of records
                End Select

            Catch ex As Exception

            End Try

            _IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Blocking lookup of one salary schedule. It builds a 70-character positional search string,
    ''' sends it with command STR_04 / option "15", and returns whatever ProcessSalaryScheduleRecord
    ''' left in _PCSchedule.
    ''' </summary>
    Friend Shared Function GetSingleSalaryScheduleRecord(ByRef SearchSocket As TELTANORSocketProxy,
                                                         ByVal District As String,
                                                         ByVal Year As String,
                                                         ByVal SalSched As String,
                                                         ByVal Mode As PlacementMode) As PERPAY.D_PC_SCHEDULE

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Resetting first ensures a failed or empty response returns a blank schedule rather than
        ' the previous lookup's result.
        _PCSchedule = New PERPAY.D_PC_SCHEDULE

        Dim _searchstr As String = ""

        Try
            ' Mid assignment overwrites characters in place without changing the length. For
            ' example, District "5", Year "24", SalSched "03" give "05" in positions 1-2, "24" in
            ' 3-4, "03" in 5-6 and "00" in 7-8, followed by spaces to position 70. If District is
            ' Nothing, the Catch leaves the partly built string as it is.
            _searchstr = _searchstr.PadRight(70, " "c)
            Mid(_searchstr, 1, 2) = District.PadLeft(2, "0"c)
            Mid(_searchstr, 3, 2) = Year
            Mid(_searchstr, 5, 2) = SalSched
            Mid(_searchstr, 7, 2) = "00"
            ' Position 51 carries the placement mode: "E" for Enhanced and "P" for any other mode.
            If Mode = PlacementMode.Enhanced Then
                Mid(_searchstr, 51, 1) = "E"
            Else
                Mid(_searchstr, 51, 1) = "P"
            End If

        Catch ex As Exception

        End Try

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSalaryScheduleRecord
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim SendTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        SearchSocket.SendCommand(SendTaskInfo, New TELTANORDataStructures.ServerCommandInfo(SendTaskInfo, STR_04, "15", "00", "N", _searchstr))

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        Return _PCSchedule

    End Function

    ''' <summary>
    ''' Handles the STR_04 / option "15" response. The handler matches on the same code that was
    ''' sent as the command.
    ''' </summary>
    Private Shared Sub ProcessSalaryScheduleRecord(ByVal sender As Object,
                                                   ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                   ByVal strInfo As String,
                                                   ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = STR_04 And MH.strOption = "15" Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSalaryScheduleRecord
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim _Records() As String
            Dim _SplitRecords() As String
            _Records = _SCB.Records

            ' An empty cache yields a blank schedule, not Nothing, so callers of
            ' GetSingleSalaryScheduleRecord always receive an object.
            If _Records(LBound(_Records)) Is Nothing Then
                _PCSchedule = New PERPAY.D_PC_SCHEDULE
                _IsProcessing = False
                Return
            End If

            _SplitRecords = SplitRecords(_Records, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case STR_03

                        Dim _recSize As Integer = PERPAY.D_PC_SCHEDULE.GetSize(_MySocketProxy.ServerDataType)
                        Dim _PCS As PERPAY.D_PC_SCHEDULE
                        ' Each record overwrites _PCSchedule, so when several records arrive only
                        ' the last one is returned.
                        For i As Integer = 0 To UBound(_SplitRecords)
                            _PCS = New PERPAY.D_PC_SCHEDULE
                            _PCS = _PCS.FromString(Mid(_SplitRecords(i), 1, _recSize), _MySocketProxy.ServerDataType)
                            _PCSchedule = _PCS
                        Next i

                    Case STR_04
                        _PCSchedule = New PERPAY.D_PC_SCHEDULE
                    Case "05"
                        'end of records
                End Select

                ' The header is stored only when processing did not throw, so _LastMessageHeader
                ' reflects the last response that was handled without error.
                _LastMessageHeader = MH

            Catch ex As Exception
                ' A parse error also yields a blank schedule instead of a partial one.
                _PCSchedule = New PERPAY.D_PC_SCHEDULE
            End Try

            _IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Returns the salary schedules for a district, year and placement mode. Results are cached in
    ''' _SalSchedule, keyed by the last argument set. On a cache miss it sends a 55-character search
    ''' string with command "12" / option "01" and blocks until the handler fills the array.
    ''' </summary>
    Friend Shared Function GetAllSalarySchedules(ByRef SearchSocket As TELTANORSocketProxy,
                                                 ByVal District As String,
                                                 ByVal Year As String,
                                                 ByVal Mode As PlacementMode) As SalarySchedule()
        Try
            ' The cache hit requires all three arguments to equal the last request. A hit returns
            ' the stored array, which may be Nothing if that request found no records.
            If _SalScheduleDist = District And _SalScheduleYear = Year And _SalScheduleMode = Mode Then
                Return _SalSchedule
            End If
        Catch ex As Exception

        End Try

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        _SalSchedule = Nothing

        Dim _searchstr As String = ""
        Try
            ' The search layout is district (zero-padded to 2) in positions 1-2 and year in 3-4.
            ' Position 5 is "2" for Enhanced and "1" otherwise, so district "7", year "24",
            ' Enhanced give "07242" followed by 50 spaces.
            _searchstr = _searchstr.PadRight(55, " "c)
            Mid(_searchstr, 1, 2) = District.PadLeft(2, "0"c)
            Mid(_searchstr, 3, 2) = Year
            If Mode = PlacementMode.Enhanced Then
                Mid(_searchstr, 5, 1) = "2"
            Else
                Mid(_searchstr, 5, 1) = "1"
            End If

        Catch ex As Exception

        End Try

        ' The cache key is recorded before the request is sent. A repeat call with the same
        ' arguments therefore returns the stored result even when this request ends with no data.
        _SalScheduleDist = District
        _SalScheduleYear = Year
        _SalScheduleMode = Mode

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim SendTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "PCTSUB", "GENERAL")
        SearchSocket.SendCommand(SendTaskInfo, New TELTANORDataStructures.ServerCommandInfo(SendTaskInfo, "12", "01", "00", "N", _searchstr))

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' The result is Nothing when nothing was received, the status was STR_04, or parsing
        ' threw.
        Return _SalSchedule

    End Function

    ''' <summary>
    ''' Handles the command "12" / option "01" response by slicing each record into a SalarySchedule
    ''' entry at fixed positions.
    ''' </summary>
    Private Shared Sub ProcessAllSalaryScheduleRecords(ByVal sender As Object,
                                                   ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                                   ByVal strInfo As String,
                                                   ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "12" And MH.strOption = "01" Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAllSalaryScheduleRecords
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim _Records() As String
            Dim _SplitRecords() As String
            _Records = _SCB.Records

            If _Records(LBound(_Records)) Is Nothing Then
                _SalSchedule = Nothing
                _IsProcessing = False
                Return
            End If

            _SplitRecords = SplitRecords(_Records, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case STR_03
                        ' Each record is limited to 89 characters and fields are read by position.
                        ' District is 1-2, year 3-4, schedule number 5-6, model number 7-8, name
                        ' 9-38 and type 39.
                        Dim _recSize As Integer = 89
                        ' The array gets one entry per split record, so entry i always corresponds
                        ' to split record i.
                        ReDim _SalSchedule(UBound(_SplitRecords))
                        Dim _Rec As String
                        For i As Integer = 0 To UBound(_SplitRecords)
                            _Rec = Mid(_SplitRecords(i), 1, _recSize)
                            _SalSchedule(i).District = Mid(_Rec, 1, 2)
                            _SalSchedule(i).Year = Mid(_Rec, 3, 2)
                            _SalSchedule(i).ScheduleNumber = Mid(_Rec, 5, 2)
                            _SalSchedule(i).ModelNumber = Mid(_Rec, 7, 2)
                            _SalSchedule(i).Name = Mid(_Rec, 9, 30)
                            _SalSchedule(i).Type = Mid(_Rec, 39, 1)
                        Next i

                    Case STR_04
                        _SalSchedule = Nothing
                    Case "05"
                        'end of records
                End Select

                ' As in ProcessSalaryScheduleRecord, the header is kept only when the Select
                ' finished without throwing.
                _LastMessageHeader = MH

            Catch ex As Exception
                _SalSchedule = Nothing
            End Try

            _IsProcessing = False

        End If

    End Sub

#End Region

    ''' <summary>
    ''' Returns the pay code list, caching it in _GetPayCodeResults after the first successful load.
    ''' Later calls return the cached array without contacting the server.
    ''' </summary>
    Public Shared Function GetPayCodes(ByRef SearchSocket As TELTANORSocketProxy) As PayCode()

        If _GetPayCodeResults IsNot Nothing Then
            Return _GetPayCodeResults
        End If

        ' A request already in flight makes this call return Nothing instead of starting a second
        ' wait on the shared _SCB.
        If _IsProcessing Then
            Return Nothing
        End If

        ' The value sent as the search string is TELTANORClass.UserDiNo.
        Dim _Year As String = TELTANORClass.UserDiNo

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayCodes
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayCodes
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        ' The per-record holder and the error message are reset, so a later STR_04 response leaves
        ' only its own message.
        _GetPayCodeResult = New PayCode
        _GetPayCodeResultErrorMsg = ""

        Dim SendTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim SendCmdInfo As New TELTANORDataStructures.ServerCommandInfo(SendTaskInfo, "12", "15", "00", "N", _Year)

        SearchSocket.SendCommand(SendTaskInfo, SendCmdInfo)

        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' The result is Nothing if no records arrived before the first successful load, or if
        ' parsing threw.
        Return _GetPayCodeResults

    End Function

    ''' <summary>
    ''' Handles the command "12" / option "15" response. It parses every split record with
    ''' PayCode.FromString into _GetPayCodeResults.
    ''' </summary>
    Private Shared Sub ProcessGetPayCodes(ByVal sender As Object,
                                          ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                          ByVal strInfo As String,
                                          ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "12" AndAlso MH.strOption = "15" Then
            Try
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPayCodes
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim _Records() As String = _SCB.Records

                ' The early Return is inside the Try, so the Finally still runs and clears
                ' _IsProcessing.
                If _Records(0) Is Nothing Then
                    Return
                End If
                Select Case MH.strStatus
                    Case STR_03
                        ' Records are split using the header's record size and passed whole to
                        ' FromString without trimming to a structure size.
                        Dim _SplitRecords As String() = modGlobal.SplitRecords(_Records, MH.strRec_Size)

                        ' Length-based sizing gives one slot per record. For example, 4 split
                        ' records give indexes 0 to 3.
                        ReDim _GetPayCodeResults(_SplitRecords.Length - 1)
                        For index As Integer = 0 To _SplitRecords.Length - 1

                            _GetPayCodeResult = New PayCode()
                            _GetPayCodeResult = _GetPayCodeResult.FromString(_SplitRecords(index))
                            _GetPayCodeResults(index) = _GetPayCodeResult

                        Next index

                    Case STR_04
                        ' With STR_04 status, the cached array is left untouched and the server's
                        ' trimmed message text is kept in _GetPayCodeResultErrorMsg.
                        _GetPayCodeResultErrorMsg = Trim(strInfo)
                End Select

            Catch ex As Exception
                ' A failure discards any partially filled array, so the next GetPayCodes call
                ' queries the server again.
                _GetPayCodeResults = Nothing
            Finally
                ' Clearing the flag in Finally releases GetPayCodes' wait loop on every path
                ' through this block, including errors.
                _IsProcessing = False
            End Try

        End If
    End Sub

End Class

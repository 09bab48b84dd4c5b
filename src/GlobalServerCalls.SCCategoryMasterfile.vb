' Wraps server requests for the sub control type, sub control category and use-type masterfiles in
' calls that block until the reply arrives. Each Friend function first waits on the shared
' _IsProcessing flag, pumping the message loop with DoEvents. It then sets the flag, parks the
' caller's data in a shared holding field and clears the shared error fields. It registers a reply
' handler and HandleTimeout on EntryPoint._SCB, sends one command through the shared socket proxy,
' and pumps again until the handler clears the flag. Afterwards the handlers are removed, the
' holding field is copied back into the ByRef argument with any server error text, and True means
' no error was recorded.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS
Partial Public NotInheritable Class GlobalServerCalls
#Region "Sub Control Type Codes Masterfile"
    ''' <summary>
    ''' Deletes sub control type entries by sending command "06", option "19" with
    ''' holdData.DeleteData. The result comes from ProcessDeleteSCTypeMasterfile through the shared
    ''' flags: True when the last matching reply was status "03", False with holdData.DBError set
    ''' otherwise.
    ''' </summary>
    Friend Shared Function DeleteSCTypeMasterfile(ByRef holdData As SCTypeData) As Boolean

        ' Waits out any earlier request that still holds the shared flag. DoEvents keeps socket
        ' callbacks and UI events running, which is the only way that earlier request's handler
        ' can clear the flag.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' The flag is claimed before any shared field is touched, so a second call that enters now
        ' waits in the loop above instead of overwriting this request's state.
        _IsProcessing = True

        ' The handler and the copy-back at the end both work on this shared field rather than the
        ' argument. The argument is reassigned from it only once the reply has been handled.
        _holdSCTypeData = holdData

        _holdDBError = ""
        _hadDBError = False
        ' Delete and update requests read only the status of each reply, so records are not
        ' cached. Their handler is attached to NotifyProcessCommand, while the fetches attach to
        ' NotifyReceiveComplete.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        ' Both handlers are attached before SendCommand, so a reply raised during or straight
        ' after the send still reaches this request.
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessDeleteSCTypeMasterfile
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' The handler accepts only replies whose command and option are "06" and "19", the
            ' same pair sent here.
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "06", "19", "00", "N", holdData.DeleteData)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        ' Blocks until a reply or the timeout path sets _IsProcessing to False; the function
        ' cannot return before that happens.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Detaching keeps later requests on the same _SCB from also running this handler. Each
        ' RemoveHandler sits in its own empty Try, so a failure in one still lets the other run
        ' and the result return.
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessDeleteSCTypeMasterfile
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' Copies the held data back into the ByRef argument. The error text is added only on
        ' failure, so a success leaves DBError as the caller passed it.
        holdData = _holdSCTypeData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If

        Return Not (_hadDBError)

    End Function

    ''' <summary>
    ''' Runs for every process-command notification and ignores replies for other command/option
    ''' pairs. Statuses "01" and "02" keep the caller waiting. "03" ends the wait as a success and
    ''' clears any earlier error. "04" and any other status store strInfo as the error and end the
    ''' wait. For example, "02" followed by "03" makes DeleteSCTypeMasterfile return True.
    ''' </summary>
    Private Shared Sub ProcessDeleteSCTypeMasterfile(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                              ByVal strInfo As String,
                              ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus
                             )

        If MH.strCmd = "06" And MH.strOption = "19" Then
            Select Case MH.strStatus
                Case "01"
                    _IsProcessing = True
                Case "02"
                    _IsProcessing = True
                Case "03"
                    _IsProcessing = False
                    _hadDBError = False
                Case "04"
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
#Region "Sub Control Categories Masterfile"
    ''' <summary>
    ''' Fetches the sub control category list with command STR_03, option "21" and holdData.ToString
    ''' as the request data. It rebuilds an empty eight-column table, lets ProcessGetSCCatMasterfile
    ''' fill it from the cached reply records, then orders the default view by SeqNo. It returns
    ''' False with DBError set when the handler recorded an error.
    ''' </summary>
    Friend Shared Function GetSCCatMasterfile(ByRef holdData As SCCatData) As Boolean

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdSCCatData = holdData

        _holdDBError = ""
        _hadDBError = False

        Try

            ' The table is replaced on every call, so rows from an earlier fetch never remain.
            ' Every column is a string except SeqNo, which is Double so that sorting is numeric: 2
            ' comes before 10, rather than after it as text would place it.
            With _holdSCCatData
                .MasterfileData = Nothing
                .MasterfileData = New DataTable("MasterfileData")
                Dim dcDataColumn As DataColumn
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "Category"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "Description"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "Abbrev"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AuditID"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AuditDate"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AuditTime"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "SeqNo"
                dcDataColumn.DataType = System.Type.GetType("System.Double")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                ' Both this column and Category are filled from the same field at load. Later
                ' edits to Category leave this copy unchanged.
                dcDataColumn.ColumnName = "OriginalCat"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
            End With

        Catch ex As Exception

        End Try

        _numOfRecsReturned = -1

        ' Caching makes the callback collect the reply's record strings, which the handler reads
        ' from _SCB.Records once NotifyReceiveComplete fires.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetSCCatMasterfile
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' STR_03 serves as the command code here and as the success status in the handler. The
            ' handler matches on it together with option "21".
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, STR_03, "21", "00", "N", holdData.ToString)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetSCCatMasterfile
        Catch ex As Exception

        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        ' The sort is set on DefaultView only. The rows stay in arrival order in the table itself,
        ' and only consumers of DefaultView see them ordered by SeqNo.
        Try
            Dim strCol As String = ""
            Dim strDir As String = ""
            Dim strSort As String = ""
            strCol = "SeqNo"
            strDir = " ASC"
            strSort = "{0} {1}"
            _holdSCCatData.MasterfileData.DefaultView.Sort = String.Format(strSort, strCol, strDir)
        Catch ex As Exception

        End Try

        ' The table and HighestSeqNum reach the caller through this copy-back, together with the
        ' error text when one was recorded.
        holdData = _holdSCCatData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If

        Return Not (_hadDBError)

    End Function

    ''' <summary>
    ''' Turns the cached category records into table rows. The cached strings are split by the
    ''' record size given in the reply header. Each record's leading GetSize characters are parsed
    ''' into M_PERS_SC_CAT and copied into a new row. Any status other than STR_03 stores strInfo as
    ''' the error.
    ''' </summary>
    Private Shared Sub ProcessGetSCCatMasterfile(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                              ByVal strInfo As String,
                              ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus
                             )

        If MH.strCmd = STR_03 And MH.strOption = "21" Then
            Dim RecordsAsStringArray() As String = EntryPoint._SCB.Records
            ' No records were cached: the wait ends with no error and the table stays empty, so
            ' the caller receives True and zero rows.
            If RecordsAsStringArray(LBound(RecordsAsStringArray)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If
            ' SplitRecords receives the record size from the reply header, converted with CInt.
            Dim RecordsAsDataArray() As String = SplitRecords(RecordsAsStringArray, CInt(MH.strRec_Size))
            Dim i As Integer
            Dim dr As System.Data.DataRow
            Try
                Select Case MH.strStatus
                    Case STR_03
                        Dim cat As TELTANORSystem.Databases.RETSYS.M_PERS_SC_CAT
                        ' The item length depends on the proxy's ServerDataType, so the same
                        ' record layout is read according to the server's data type.
                        Dim intItemLen As Integer = _
                            TELTANORSystem.Databases.RETSYS.M_PERS_SC_CAT.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        For i = 0 To UBound(RecordsAsDataArray)
                            cat = New TELTANORSystem.Databases.RETSYS.M_PERS_SC_CAT
                            ' Mid keeps only the first intItemLen characters of each split record;
                            ' anything past that length is not parsed.
                            cat = cat.FromString(Mid(RecordsAsDataArray(i), 1, intItemLen), EntryPoint._MySocketProxy.ServerDataType)
                            ' HighestSeqNum is not reset by the fetch, so numbering continues from
                            ' the value the caller passed in. Starting at 0, three records get
                            ' SeqNo 1, 2 and 3; starting at 5, they get 6, 7 and 8.
                            _holdSCCatData.HighestSeqNum += 1
                            dr = _holdSCCatData.MasterfileData.NewRow()
                            dr("Category") = cat.PsccCategory
                            dr("Description") = cat.PsccDesc
                            dr("Abbrev") = cat.PsccAbbr
                            dr("AuditID") = cat.PsccAuditId
                            ' Audit date and time are converted to display strings here, since the
                            ' table stores them as strings.
                            dr("AuditDate") = FormatTELTANORDateString(cat.PsccAuditDate, False)
                            dr("AuditTime") = HPTimetoStr(cat.PsccAuditTime, False)
                            ' The number is assigned as a string, and the Double column converts
                            ' it, so sorting on SeqNo stays numeric.
                            dr("SeqNo") = _holdSCCatData.HighestSeqNum.ToString
                            dr("OriginalCat") = cat.PsccCategory
                            _holdSCCatData.MasterfileData.Rows.Add(dr)
                            ' Accepting after each add marks the loaded rows Unchanged. Any
                            ' pending changes the caller later finds in the table are therefore
                            ' its own edits, not the load.
                            _holdSCCatData.MasterfileData.AcceptChanges()
                        Next
                    ' Statuses "04", "05" and every other non-success status are handled alike:
                    ' strInfo becomes the error text, and rows already in the table are kept.
                    Case "04"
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
                _hadDBError = True
                _holdDBError = ex.Message
            End Try
            ' This is cleared after the Try so the caller's wait ends even when parsing throws.
            ' Rows added before the exception stay in the table, and its message is recorded as the
            ' error.
            _IsProcessing = False
        End If

    End Sub
#End Region
#Region "Sub Control Categories Masterfile"
    ''' <summary>
    ''' Saves sub control category changes by sending command STR_04, option "21" with
    ''' holdData.UpdateData. It follows the same wait, send, wait and copy-back sequence as the
    ''' deletes. It returns True only when ProcessUpdateSCCatMasterfile recorded no error.
    ''' </summary>
    Friend Shared Function UpdateSCCatMasterfile(ByRef holdData As SCCatData) As Boolean

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdSCCatData = holdData

        _holdDBError = ""
        _hadDBError = False

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateSCCatMasterfile
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' The handler accepts only replies whose command is STR_04 and whose option is "21",
            ' matching this send.
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, STR_04, "21", "00", "N", holdData.UpdateData)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateSCCatMasterfile
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' The category data is returned as held. An update does not reload the table, so the rows
        ' still reflect what the caller sent.
        holdData = _holdSCCatData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If

        Return Not (_hadDBError)

    End Function

    ''' <summary>
    ''' Maps reply statuses for the category update exactly as the delete handlers do. "01" and "02"
    ''' keep waiting, "03" succeeds, and anything else records strInfo and ends the wait. Replies
    ''' for any other command/option pair are ignored.
    ''' </summary>
    Private Shared Sub ProcessUpdateSCCatMasterfile(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                              ByVal strInfo As String,
                              ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus
                             )

        If MH.strCmd = STR_04 And MH.strOption = "21" Then
            Select Case MH.strStatus
                Case "01"
                    _IsProcessing = True
                Case "02"
                    _IsProcessing = True
                Case "03"
                    _IsProcessing = False
                    _hadDBError = False
                Case "04"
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
#Region "Sub Control Categories Masterfile"
    ''' <summary>
    ''' Deletes sub control categories with command "06", option "21" and holdData.DeleteData. It
    ''' differs from the type delete only in the option code and the data type held. Both share
    ''' command "06", so the option is what lets each handler tell its replies apart.
    ''' </summary>
    Friend Shared Function DeleteSCCatMasterfile(ByRef holdData As SCCatData) As Boolean

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdSCCatData = holdData

        _holdDBError = ""
        _hadDBError = False

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessDeleteSCCatMasterfile
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "06", "21", "00", "N", holdData.DeleteData)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessDeleteSCCatMasterfile
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        holdData = _holdSCCatData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If

        Return Not (_hadDBError)

    End Function

    ''' <summary>
    ''' Accepts only "06"/"21" replies. "03" ends the wait as a success, while "04" or any unlisted
    ''' status stores strInfo and ends it as a failure.
    ''' </summary>
    Private Shared Sub ProcessDeleteSCCatMasterfile(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                              ByVal strInfo As String,
                              ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus
                             )

        If MH.strCmd = "06" And MH.strOption = "21" Then
            Select Case MH.strStatus
                Case "01"
                    _IsProcessing = True
                Case "02"
                    _IsProcessing = True
                Case "03"
                    _IsProcessing = False
                    _hadDBError = False
                Case "04"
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
#Region "Account Use Types Masterfile"
    ''' <summary>
    ''' Fetches the account use-type list with command STR_03, option "20" and holdData.ToString. It
    ''' rebuilds an eight-column table, fills it through ProcessGetUseTypeMasterfile and orders the
    ''' default view by SeqNo. It returns False with DBError set when an error was recorded.
    ''' </summary>
    Friend Shared Function GetUseTypeMasterfile(ByRef holdData As UseTypeData) As Boolean

        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdUseTypeData = holdData

        _holdDBError = ""
        _hadDBError = False

        Try

            ' Same layout rule as the category table: all columns are strings except the Double
            ' SeqNo. OriginalType gets the same value as Type at load time.
            With _holdUseTypeData
                .MasterfileData = Nothing
                .MasterfileData = New DataTable("MasterfileData")
                Dim dcDataColumn As DataColumn
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "District"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "Type"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AccessFlag"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AuditID"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AuditDate"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "AuditTime"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "SeqNo"
                dcDataColumn.DataType = System.Type.GetType("System.Double")
                .MasterfileData.Columns.Add(dcDataColumn)
                dcDataColumn = New DataColumn
                dcDataColumn.ColumnName = "OriginalType"
                dcDataColumn.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dcDataColumn)
            End With

        Catch ex As Exception

        End Try

        _numOfRecsReturned = -1

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        ' The fetch handler is attached to NotifyReceiveComplete because it needs the full cached
        ' record set, not each status notification.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetUseTypeMasterfile
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' Option "20" is the only thing that distinguishes this request from the category
            ' fetch, which also uses STR_03. The handler matches on both values.
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, STR_03, "20", "00", "N", holdData.ToString)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetUseTypeMasterfile
        Catch ex As Exception

        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        Try
            Dim strCol As String = ""
            Dim strDir As String = ""
            Dim strSort As String = ""
            strCol = "SeqNo"
            strDir = " ASC"
            strSort = "{0} {1}"
            ' As with the categories, only DefaultView is ordered by SeqNo; the underlying rows
            ' keep arrival order.
            _holdUseTypeData.MasterfileData.DefaultView.Sort = String.Format(strSort, strCol, strDir)
        Catch ex As Exception

        End Try

        holdData = _holdUseTypeData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If

        Return Not (_hadDBError)

    End Function

    ''' <summary>
    ''' Parses cached use-type records into rows. Each split record's leading
    ''' D_PERS_SC_USE_TY.GetSize characters become one row holding district, type, access flag and
    ''' audit fields. An empty cache ends the wait with no error, and any status other than STR_03
    ''' stores strInfo as the error.
    ''' </summary>
    Private Shared Sub ProcessGetUseTypeMasterfile(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET,
                              ByVal strInfo As String,
                              ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus
                             )

        If MH.strCmd = STR_03 And MH.strOption = "20" Then
            Dim RecordsAsStringArray() As String = EntryPoint._SCB.Records
            ' The first cached slot being Nothing means no records came back; the caller gets True
            ' and an empty table.
            If RecordsAsStringArray(LBound(RecordsAsStringArray)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If
            Dim RecordsAsDataArray() As String = SplitRecords(RecordsAsStringArray, CInt(MH.strRec_Size))
            Dim i As Integer
            Dim dr As System.Data.DataRow
            Try
                Select Case MH.strStatus
                    Case STR_03
                        Dim useType As TELTANORSystem.Databases.RETSYS.D_PERS_SC_USE_TY
                        Dim intItemLen As Integer = _
                            TELTANORSystem.Databases.RETSYS.D_PERS_SC_USE_TY.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        For i = 0 To UBound(RecordsAsDataArray)
                            useType = New TELTANORSystem.Databases.RETSYS.D_PERS_SC_USE_TY
                            useType = useType.FromString(Mid(RecordsAsDataArray(i), 1, intItemLen), EntryPoint._MySocketProxy.ServerDataType)
                            ' Numbering continues from the HighestSeqNum the caller supplied. With
                            ' 2 incoming and two records, the rows get SeqNo 3 and 4, and
                            ' HighestSeqNum ends at 4.
                            _holdUseTypeData.HighestSeqNum += 1
                            dr = _holdUseTypeData.MasterfileData.NewRow()
                            dr("District") = useType.PscuDiNo
                            dr("Type") = useType.PscuType
                            dr("AccessFlag") = useType.PscuAccessFlag
                            dr("AuditID") = useType.PscuAuditId
                            dr("AuditDate") = FormatTELTANORDateString(useType.PscuAuditDate, False)
                            dr("AuditTime") = HPTimetoStr(useType.PscuAuditTime, False)
                            dr("SeqNo") = _holdUseTypeData.HighestSeqNum.ToString
                            dr("OriginalType") = useType.PscuType
                            _holdUseTypeData.MasterfileData.Rows.Add(dr)
                            ' Each added row is accepted at once, so a freshly loaded table
                            ' reports no pending changes.
                            _holdUseTypeData.MasterfileData.AcceptChanges()
                        Next
                    ' All non-success statuses store strInfo the same way. An exception while
                    ' parsing stores its message instead, and rows added before it remain.
                    Case "04"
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
                _hadDBError = True
                _holdDBError = ex.Message
            End Try
            ' As in the category handler, the wait ends after the Try, so a parsing exception
            ' still releases the caller.
            _IsProcessing = False
        End If

    End Sub
#End Region

End Class

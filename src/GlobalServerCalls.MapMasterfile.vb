' Drives request-and-wait exchanges with the server for the map masterfile: a fetch that loads
' records into a DataTable, an update and a delete. Each public function waits for the shared
' _IsProcessing flag to clear, sets it, resets the shared error fields, hooks a handler on _SCB
' and sends one command through the socket proxy. It then pumps messages until the handler clears
' the flag. After unhooking, it copies the shared _holdSCMapData and any error text back into the
' caller's argument. Because all three share the same fields and the one flag, only one exchange
' can be in flight at a time.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.VBConstants
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

Partial Public NotInheritable Class GlobalServerCalls

#Region "Private"
#End Region

#Region "Const"
#End Region

#Region "Private Errors"
#End Region

#Region "Map Master File Maintenance"
    ''' <summary>
    ''' Rebuilds MasterfileData and fills it from a command "03", option "22" request. Returns True
    ''' unless the server replied with a non-success status or a record could not be loaded, in
    ''' which case holdData.DBError carries the server text or the error message.
    ''' </summary>
    Friend Shared Function GetMapDataMasterfile(ByRef holdData As SCMapData) As Boolean
        ' Waits for any earlier exchange to finish, so it does not overwrite the shared hold
        ' fields while another call still uses them; DoEvents keeps socket callbacks and the UI
        ' running meanwhile.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdSCMapData = holdData
        _holdDBError = ""
        _hadDBError = False

        'set up table
        Try
            With _holdSCMapData
                ' The table is rebuilt on every fetch, so rows from an earlier load never mix with
                ' the new ones. Any failure while building it is swallowed, and the request is
                ' sent regardless.
                .MasterfileData = Nothing

                .MasterfileData = New DataTable("MasterfileData")

                Dim dc As New DataColumn
                dc.ColumnName = "District"
                'District 
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "MapType"
                'Map Type
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "PayType"
                'Map Value
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "BonusCode"
                'Map Value
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "RepType"
                'Rep type
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "AuditID"
                'Audit ID
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "AuditDate"
                'Audit Date
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "AuditTime"
                'Audit Time
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                ' SeqNo is the only non-string column, so the view sort set after the reply orders
                ' rows numerically (2 before 10) rather than as text.
                dc.ColumnName = "SeqNo"
                'The sequence number
                dc.DataType = System.Type.GetType("System.Double")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                ' OriginalType and OriginalValue hold the map type and value exactly as the server
                ' sent them, untrimmed and unpadded, next to the padded display columns.
                dc.ColumnName = "OriginalType"
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)

                dc = New DataColumn
                dc.ColumnName = "OriginalValue"
                dc.DataType = System.Type.GetType("System.String")
                .MasterfileData.Columns.Add(dc)
            End With

        Catch ex As Exception

        End Try

        _numOfRecsReturned = -1
        ' The fetch caches incoming records and listens for NotifyReceiveComplete, so the handler
        ' can read the whole reply from _SCB.Records at once. Update and delete instead use
        ' NO_CACHING with NotifyProcessCommand.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetMapDataMasterfile
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' The request body is holdData.ToString, so whatever that conversion produces is the
        ' selection the server receives.
        Dim mySCI As New ServerCommandInfo(_mySocket.TaskInfo, STR_03, "22", "00", "N", holdData.ToString)
        With _mySocket
            .CommandInfo = mySCI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        ' Blocks until ProcessGetMapDataMasterfile clears the flag. A reply with another command
        ' or option leaves the flag set, so the wait goes on.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Try
            ' Unhooking happens after every exchange, so the next call's handler is the only one
            ' attached; failures here are ignored.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetMapDataMasterfile
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        'set the view
        Try
            Dim sSortFieldName As String = ""
            Dim sAscDesc As String = ""
            Dim sSort As String = ""
            sSortFieldName = "SeqNo"
            sAscDesc = " ASC"
            sSort = "{0} {1}"
            ' The format yields "SeqNo  ASC" (two spaces), which the DataView sort parser accepts.
            ' Only the default view is sorted; the rows keep their arrival order.
            _holdSCMapData.MasterfileData.DefaultView.Sort = String.Format(sSort, sSortFieldName, sAscDesc)
        Catch ex As Exception

        End Try

        ' The shared copy goes back into the ByRef argument. DBError is written only on failure,
        ' so on success the caller's earlier DBError value is left as it was.
        holdData = _holdSCMapData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If

        Return Not _hadDBError
    End Function
    ''' <summary>
    ''' Turns a cached fetch reply into DataTable rows on the shared _holdSCMapData and records any
    ''' failure status in the shared error fields.
    ''' </summary>
    Private Shared Sub ProcessGetMapDataMasterfile(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = STR_03 And MH.strOption = "22" Then
            Dim Rec() As String = _SCB.Records
            ' An empty reply clears the flag without setting an error, so the fetch returns True
            ' with an empty table.
            If Rec(LBound(Rec)) Is Nothing Then '==> no records returned
                _IsProcessing = False
                Exit Sub
            End If
            ' The cached buffer is split into fixed-length records using the record size from the
            ' reply header.
            Dim recs() As String = SplitRecords(Rec, CInt(MH.strRec_Size))
            Try
                Select Case MH.strStatus
                    Case STR_03 'Record(s) returned
                        ' The struct size depends on the server data type, so each record is cut
                        ' to that length before it is parsed; any trailing characters are ignored.
                        Dim iMapMasterSize As Integer = D_PERS_SC_MAP.GetSize(_MySocketProxy.ServerDataType)
                        Dim iLoop As Integer
                        For iLoop = 0 To UBound(recs)
                            Dim myData As D_PERS_SC_MAP = Nothing
                            myData = myData.FromString(Mid(recs(iLoop), 1, iMapMasterSize), _MySocketProxy.ServerDataType)
                            ' HighestSeqNum is not reset before the fetch, so numbering continues
                            ' from the caller's value. Starting at 5, three records get SeqNo 6, 7
                            ' and 8.
                            _holdSCMapData.HighestSeqNum += 1
                            Dim nR As DataRow = _holdSCMapData.MasterfileData.NewRow
                            nR.Item("District") = myData.PscmDiNo
                            nR.Item("MapType") = myData.PscmDmvkMapType

                            ' Only "PT" fills PayType, padded to 4, and only "BC" fills BonusCode,
                            ' padded to 8. For example, "AB" with "PT" becomes "AB  ". Any other
                            ' map type leaves both columns DBNull.
                            Select Case myData.PscmDmvkMapType.Trim
                                Case "PT"
                                    nR.Item("PayType") = myData.PscmDmvkMapValue.TrimEnd.PadRight(4, " "c)
                                Case "BC"
                                    nR.Item("BonusCode") = myData.PscmDmvkMapValue.TrimEnd.PadRight(8, " "c)
                            End Select

                            nR.Item("RepType") = myData.PscmRepType
                            nR.Item("AuditID") = myData.PscmAuditId
                            nR.Item("AuditDate") = FormatTELTANORDateString(myData.PscmAuditDate, False)
                            nR.Item("AuditTime") = HPTimetoStr(myData.PscmAuditTime, False)
                            ' The string is converted to Double by the column when it is stored.
                            nR.Item("SeqNo") = _holdSCMapData.HighestSeqNum.ToString
                            nR.Item("OriginalType") = myData.PscmDmvkMapType
                            nR.Item("OriginalValue") = myData.PscmDmvkMapValue
                            _holdSCMapData.MasterfileData.Rows.Add(nR)
                            ' Accepting changes after each add leaves every loaded row Unchanged,
                            ' so later edits show up as Modified against this baseline.
                            _holdSCMapData.MasterfileData.AcceptChanges()
                        Next
                    ' The DB error, protection violation and any other status are handled the same
                    ' way: the server text becomes the error and the function returns False.
                    Case STR_04 'DB Error
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case "05" 'Protection violation
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case Else
                        _hadDBError = True
                        _holdDBError = strInfo
                End Select
            Catch ex As Exception
                ' A parse or row failure keeps the rows added before it and reports the exception
                ' message instead of server text.
                _hadDBError = True
                _holdDBError = ex.Message
            End Try
            _IsProcessing = False
        End If
    End Sub
    ''' <summary>
    ''' Sends holdData.UpdateData as the update command and waits for the matching status, following
    ''' the same lock, hook, wait and unhook order as the fetch.
    ''' </summary>
    Friend Shared Function UpdateMapDataMasterfile(ByRef holdData As SCMapData) As Boolean
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdSCMapData = holdData
        _holdDBError = ""
        _hadDBError = False
        ' No records come back from an update, so caching is off and the reply arrives through
        ' NotifyProcessCommand.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateMapDataMasterfile
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim mySCI As New ServerCommandInfo(_mySocket.TaskInfo, STR_04, "22", "00", "N", holdData.UpdateData)
        With _mySocket
            .CommandInfo = mySCI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessUpdateMapDataMasterfile
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' _holdSCMapData is not changed by the update handler, so this returns the caller's own
        ' data with only DBError set on failure.
        holdData = _holdSCMapData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If
        Return Not _hadDBError
    End Function
    ''' <summary>
    ''' Maps the update reply status onto the shared flag and error fields.
    ''' </summary>
    Private Shared Sub ProcessUpdateMapDataMasterfile(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = STR_04 And MH.strOption = "22" Then
            Select Case MH.strStatus
                ' Busy and queued statuses keep the flag set, so UpdateMapDataMasterfile keeps
                ' waiting for a later reply or a timeout notification.
                Case "01" 'busy
                    _IsProcessing = True
                    Exit Sub
                Case "02" 'queued - but not able to connect right this moment
                    _IsProcessing = True
                    Exit Sub
                ' Success clears any error that was set earlier in the same exchange, for example
                ' by a timeout notification.
                Case STR_03 'Updated
                    _IsProcessing = False
                    _hadDBError = False
                    Exit Sub
                ' Both the DB error status and any unknown status stop the wait and store the
                ' server text as the error.
                Case STR_04 'DB error
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                    Exit Sub
                Case Else
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                    Exit Sub
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Sends holdData.DeleteData with command "06" and option "22", then waits exactly as
    ''' UpdateMapDataMasterfile does.
    ''' </summary>
    Friend Shared Function DeleteMapDataMasterfile(ByRef holdData As SCMapData) As Boolean
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        _IsProcessing = True
        _holdSCMapData = holdData
        _holdDBError = ""
        _hadDBError = False
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessDeleteMapDataMasterfile
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _mySocket = _MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim mySCI As New ServerCommandInfo(_mySocket.TaskInfo, "06", "22", "00", "N", holdData.DeleteData)
        With _mySocket
            .CommandInfo = mySCI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessDeleteMapDataMasterfile
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        holdData = _holdSCMapData
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If
        Return Not _hadDBError
    End Function
    ''' <summary>
    ''' Mirrors ProcessUpdateMapDataMasterfile for delete replies, but answers only to command "06"
    ''' with option "22".
    ''' </summary>
    Private Shared Sub ProcessDeleteMapDataMasterfile(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = "06" And MH.strOption = "22" Then
            Select Case MH.strStatus
                ' As with updates, busy and queued statuses keep DeleteMapDataMasterfile waiting
                ' rather than ending the exchange.
                Case "01" 'busy
                    _IsProcessing = True
                    Exit Sub
                Case "02" 'queued - but not able to connect right this moment
                    _IsProcessing = True
                    Exit Sub
                ' A success status ends the wait with no error, so the delete returns True.
                Case STR_03 'Updated
                    _IsProcessing = False
                    _hadDBError = False
                    Exit Sub
                Case STR_04 'DB error
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                    Exit Sub
                Case Else
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                    Exit Sub
            End Select
        End If
    End Sub
#End Region

End Class

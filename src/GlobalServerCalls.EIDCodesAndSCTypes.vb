' Sends request commands to the server through the shared socket proxy and waits for the replies:
' EID code tables, retire-record deletion, PERS SC type lists, and reading and updating the SC
' type masterfile. Each public method spins on the shared _IsProcessing flag with
' Application.DoEvents until no earlier request is active, then sets the flag and resets the
' shared callback object's records. It then attaches a reply handler plus HandleTimeout, sends a
' ServerCommandInfo, and spins again until the handler clears the flag. Results come back through
' shared fields (_hadDBError, _holdDBError and the _hold* holders), so the wait loops keep
' requests one at a time and keep each reply away from the wrong caller.
Imports System.Data
Imports System.Data.SqlClient
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.Constants.HRInfoCodes
Imports TELTANORSystem.ConstantsAndStructures

Partial Public NotInheritable Class GlobalServerCalls

#Region "Constants"
#End Region

#Region "Methods--GetStatDedProfiles"

   ''' <summary>
   ''' Handles a stat/ded profile reply by filling the shared _GetStatDedProfileResults array. The
   ''' same receive event can fire for other requests, so any reply whose joined
   ''' app.module.task.cmd.option key differs from the expected one is ignored.
   ''' </summary>
   Private Shared Sub ProcessGetStatDedProfiles(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, _
         ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

      Dim strRecv As String
      Dim TmpArray() As String
      Dim Recs() As String

      ' The task parts are trimmed but command and option are not, so the key only matches when
      ' the header's command and option fields carry no padding.
      strRecv = MH.strTask_App.Trim() & "." & MH.strTask_Module.Trim() & "." & MH.strTask_Task.Trim() & "." & _
         MH.strCmd & "." & MH.strOption
      If strRecv <> "HRE.HRPPMN.GENERAL.12.14" Then Exit Sub

      Try
         ' The flag is set here and cleared in Finally, so a waiting caller resumes once this
         ' returns, whatever status arrived. Both handlers are detached before the records are
         ' read, so a later notification does not run this method again.
         _IsProcessing = True
         _IsSearching = False
         RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetStatDedProfiles
         RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

         Recs = EntryPoint._SCB.Records
         Select Case MH.strStatus
            Case STR_03 ' Data
               ' An empty first slot means no data was cached; Exit Sub still runs Finally, which
               ' clears _IsProcessing.
               If Recs(0) Is Nothing Then Exit Sub
               ' SplitRecords cuts the cached buffers into rows of strRec_Size characters. The
               ' results array is sized to the row count, so each index holds one parsed profile.
               TmpArray = modGlobal.SplitRecords(Recs, CInt(MH.strRec_Size))
               ReDim _GetStatDedProfileResults(TmpArray.Length - 1)
               For Cnt As Integer = 0 To TmpArray.Length - 1
                  ' The shared _GetStatDedProfileResult field is reused as a scratch value; each
                  ' row gets the instance that FromString returns, and that instance is what goes
                  ' into the array.
                  _GetStatDedProfileResult = New StatDedProfile(_GetStatDedProfileResultServerDataType)
                  _GetStatDedProfileResult = _GetStatDedProfileResult.FromString(TmpArray(Cnt))
                  _GetStatDedProfileResults(Cnt) = _GetStatDedProfileResult
               Next Cnt

            Case STR_04  'End
               ' On the end status, the server's info text is kept as the error message and the
               ' results array is left as it was.
               _GetStatDedProfileResultErrorMsg = strInfo

         End Select

      Catch ex As Exception

      Finally
         _IsProcessing = False

      End Try
   End Sub
#End Region

#Region "Methods--GetEIDCodeTable"
   ''' <summary>
   ''' Sends the EMPID request text to HRPXMN and returns the table that ProcessGetEIDCodeTable
   ''' fills. Records are cached, so the handler receives the whole reply at once through
   ''' NotifyReceiveComplete.
   ''' </summary>
   Public Shared Function GetEIDCodeTable(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As GetEMPIDRequest) As EIDCodeValueTable

      Dim MyTELTANORInfo As ServerCommandInfo
      Dim MyTELTANORTaskInfo As ServerTaskInfo
      Dim SearchRequest As String

      ' Waits for any earlier request to finish before changing the shared callback settings.
      While _IsProcessing
         Application.DoEvents()
      End While

      SearchRequest = parms.ToString()
      EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
      ' Clears records left over from a previous request so the handler only parses this reply.
      EntryPoint._SCB.ResetRecords()
      EntryPoint._SCB.SuppressStatus = True
      AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf GlobalServerCalls.ProcessGetEIDCodeTable
      AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
      ' The flag is set before sending so the loop below blocks until the handler clears it. A
      ' fresh table is created so an empty or failed reply returns an empty table instead of the
      ' previous call's result.
      _IsProcessing = True
      _GetEIDCodeTableResult = New EIDCodeValueTable

      MyTELTANORTaskInfo = New ServerTaskInfo("HRE", "HRPXMN", "GENERAL")
      MyTELTANORInfo = New ServerCommandInfo(MyTELTANORTaskInfo, STR_11, STR_26, "00", "Y", SearchRequest)
      SearchSocket.SendCommand(MyTELTANORTaskInfo, MyTELTANORInfo)

      ' DoEvents keeps the application's message loop running while waiting for the handler to
      ' clear the flag.
      While _IsProcessing
         Application.DoEvents()
      End While

      Return _GetEIDCodeTableResult

   End Function
   ''' <summary>
   ''' Detaches itself first, parses the cached records on the data status, and in every path resets
   ''' the proxy's server respond flag and clears _IsProcessing in Finally.
   ''' </summary>
   Private Shared Sub ProcessGetEIDCodeTable(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, _
                                              ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

      Dim Recs() As String

      Try
         RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf GlobalServerCalls.ProcessGetEIDCodeTable
         RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout

         Select Case MH.strStatus
            Case STR_03 ' Data
               Recs = EntryPoint._SCB.Records
               ' A Nothing array or an empty first slot means no rows came back, and the table
               ' created by the caller stays empty.
               If Recs Is Nothing Then
                  _IsProcessing = False
                  Exit Sub
               End If
               If Recs(LBound(Recs)) Is Nothing Then
                  _IsProcessing = False
                  Exit Sub
               End If

               ' Parse receives the raw cached records without splitting; any cutting by record
               ' size happens inside Parse.
               _GetEIDCodeTableResult.Parse(Recs)
               _IsProcessing = False

            Case STR_04  'End
               _IsProcessing = False

         End Select

      Catch ex As Exception

      Finally
         ' Removal is repeated here in its own Try, so the handlers are still detached if an
         ' exception occurred before the first removal.
         Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf GlobalServerCalls.ProcessGetEIDCodeTable
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
         Catch ex As Exception

         End Try

         EntryPoint._MySocketProxy.ResetServerRespondFlag(True)
         _IsProcessing = False

      End Try
   End Sub
#End Region

#Region "Method--DeleteRetireRecs"

   ''' <summary>
   ''' Sends a 32-character request to HRCART with command 07, option 07. holdData is handed back as
   ''' the handler left it, and the result is False when the server reported an error.
   ''' </summary>
   Public Shared Function DeleteRetireRecs(ByRef holdData As DelRecData, _
      ByVal District As String, ByVal EmpSSN As String) As Boolean

      'only allowing one message of this type to be sent at a time.  
      'wait if another one is being sent
      While _IsProcessing
         Application.DoEvents()
      End While
      ' The shared error fields are reset so an error from a previous call cannot leak into this
      ' result.
      _IsProcessing = True
      _holdDBError = ""
      _hadDBError = False
      _holdDelRecData = holdData

      ' Fixed-width layout: positions 1–3 hold the district padded with zeros, and 4–12 hold the
      ' SSN padded with spaces. For example, "7" becomes "007" and "12345" becomes "12345    ".
      ' Mid writes at most the given length, so only the first 3 or 9 characters are used. Any
      ' exception is swallowed and the request goes out with whatever was written.
      Dim SearchRequest As String = Space(32)

      Try
         If District.Trim() <> "" Then
            Mid(SearchRequest, 1, 3) = _
               District.PadLeft(3, "0"c)
         End If
         Mid(SearchRequest, 4, 9) = _
               EmpSSN.PadRight(9, " "c)
      Catch ex As Exception

      End Try

      Dim strRecv As String
      Dim MyTELTANORInfo As ServerCommandInfo

      ' With no caching and NotifyProcessCommand, the handler sees each server message as it
      ' arrives rather than one cached batch.
      EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
      EntryPoint._SCB.ResetRecords()
      EntryPoint._SCB.SuppressStatus = True
      AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessDeleteRetireRecs
      AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout

      _mySocket = EntryPoint._MySocketProxy
      _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
      MyTELTANORInfo = New ServerCommandInfo(_mySocket.TaskInfo, "07", "07", "00", "N", SearchRequest)
      With _mySocket
         .CommandInfo = MyTELTANORInfo
         .SendCommand(.TaskInfo, .CommandInfo)
      End With

      ' Waits until the handler receives a closing status (STR_03, STR_04 or any unknown one).
      While _IsProcessing
         Application.DoEvents()
      End While

      ' Each removal has its own Try so a failure on one still lets the other run.
      Try
         RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessDeleteRetireRecs
      Catch ex As Exception

      End Try

      Try
         RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
      Catch ex As Exception

      End Try

      ' The caller gets the shared holder back, and True only when no error status arrived.
      holdData = _holdDelRecData
      If Not _hadDBError Then
         Return True
      Else
         _holdDelRecData.DBError = _holdDBError
         Return False
      End If
   End Function

   ''' <summary>
   ''' Ignores messages other than command 07 option 07. Statuses 01 and 02 keep the caller waiting,
   ''' and 02 carries NumCodes fixed-length records of strRec_Size characters each. STR_03 means
   ''' success, while STR_04 or any other status records strInfo as the error.
   ''' </summary>
   Private Shared Sub ProcessDeleteRetireRecs(ByVal sender As Object, _
      ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, _
      ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
      Dim info As String
      Dim OptionStatus As String: Dim LineLen As Integer: Dim NumCodes As Integer
      Dim CodeCounter As Integer: Dim strtMvPos As Integer
      Dim i As Integer

      If MH.strCmd <> "07" Then Exit Sub
      If MH.strOption <> "07" Then Exit Sub

      'parse header info
      LineLen = CInt(MH.strRec_Size)
      NumCodes = CInt(MH.strNum_Recs)

      OptionStatus = MH.strStatus
      Select Case OptionStatus
         Case "01" '"Send back Max number of records for the Data Control Block"
            _IsProcessing = True

         Case "02" '"Processing multiple records for DCB"

            _IsProcessing = True
            ' A zero or negative count parses nothing but keeps waiting for the closing status.
            If NumCodes <= 0 Then Exit Sub

            i = 1
            strtMvPos = 1
            For CodeCounter = 1 To NumCodes
               Try
                  ' Example: a size of 40 with 3 records reads from positions 1, 41 and 81. A
                  ' record that fails to parse is skipped without stopping the rest, and the
                  ' position still advances.
                  _holdDelRecData.FromString(Mid(strInfo, strtMvPos, LineLen))
               Catch ex As Exception

               End Try
               strtMvPos = strtMvPos + LineLen
            Next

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
   End Sub
#End Region

#Region "Method--Get PERS SC Types"

   ''' <summary>
   ''' Follows the same pattern as DeleteRetireRecs, using HRPXMN command 12 option 08 and a
   ''' 23-character request that carries only the district. After the reply, the RecordData view is
   ''' sorted by TypeCode.
   ''' </summary>
   Public Shared Function PERSSCTypeRecs(ByRef holdData As PERSSCTypeData, _
      ByVal District As String) As Boolean

      'only allowing one message of this type to be sent at a time.  
      'wait if another one is being sent
      While _IsProcessing
         Application.DoEvents()
      End While
      _IsProcessing = True
      _holdDBError = ""
      _hadDBError = False
      _holdPERSSCTypeData = holdData

      Dim SearchRequest As String = Space(23)

      Try
         ' For example, district "42" is written as "042" in positions 1–3. If this throws, the
         ' request is sent as all spaces.
         Mid(SearchRequest, 1, 3) = _
            District.PadLeft(3, "0"c)
      Catch ex As Exception

      End Try

      Dim strRecv As String
      Dim MyTELTANORInfo As ServerCommandInfo

      EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
      EntryPoint._SCB.ResetRecords()
      EntryPoint._SCB.SuppressStatus = True
      AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessPERSSCTypeRecs
      AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout

      _mySocket = EntryPoint._MySocketProxy
      _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRPXMN", "GENERAL")
      MyTELTANORInfo = New ServerCommandInfo(_mySocket.TaskInfo, "12", "08", "00", "N", SearchRequest)
      With _mySocket
         .CommandInfo = MyTELTANORInfo
         .SendCommand(.TaskInfo, .CommandInfo)
      End With

      While _IsProcessing
         Application.DoEvents()
      End While

      Try
         RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessPERSSCTypeRecs
      Catch ex As Exception

      End Try
      Try
         RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
      Catch ex As Exception

      End Try

      'sort the data
      Try
         ' Only the DefaultView is sorted; the table's own row order is unchanged, so callers see
         ' TypeCode order only when reading through the view. A missing column or table is
         ' swallowed.
         _holdPERSSCTypeData.RecordData.DefaultView.Sort = "TypeCode ASC"
      Catch ex As Exception

      End Try

      holdData = _holdPERSSCTypeData
      If Not _hadDBError Then
         Return True
      Else
         holdData.DBError = _holdDBError
         Return False
      End If
   End Function

   ''' <summary>
   ''' Matches ProcessDeleteRetireRecs for command 12 option 08, feeding each fixed-length record of
   ''' a 02 message into _holdPERSSCTypeData.FromString.
   ''' </summary>
   Private Shared Sub ProcessPERSSCTypeRecs(ByVal sender As Object, _
      ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, _
      ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
      Dim info As String
      Dim OptionStatus As String: Dim LineLen As Integer: Dim NumCodes As Integer
      Dim CodeCounter As Integer: Dim strtMvPos As Integer
      Dim i As Integer

      If MH.strCmd <> "12" Then Exit Sub
      If MH.strOption <> "08" Then Exit Sub

      'parse header info
      LineLen = CInt(MH.strRec_Size)
      NumCodes = CInt(MH.strNum_Recs)

      OptionStatus = MH.strStatus
      Select Case OptionStatus
         Case "01" '"Send back Max number of records for the Data Control Block"
            _IsProcessing = True

         Case "02" '"Processing multiple records for DCB"
            _IsProcessing = True
            If NumCodes <= 0 Then Exit Sub

            i = 1
            strtMvPos = 1
            ' Records sit back to back in strInfo; strtMvPos moves by LineLen after each one,
            ' whether or not its parse succeeded.
            For CodeCounter = 1 To NumCodes
               Try
                  _holdPERSSCTypeData.FromString(Mid(strInfo, strtMvPos, LineLen))
               Catch ex As Exception

               End Try
               strtMvPos = strtMvPos + LineLen
            Next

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
   End Sub
#End Region


#Region "Methods--GetSCTypeMasterfile"

   ''' <summary>
   ''' Get SC type rows
   '''</summary>
   ''' <param name="holdData">Object of type SCTypeData.</param>
   ''' <returns>Boolean indicating success (True) or failure (False).</returns>
   Friend Shared Function GetSCTypeMasterfile(ByRef holdData As SCTypeData) As Boolean

      'only allowing one message of this type to be sent at a time.  
      'wait if another one is being sent
      While _IsProcessing
         Application.DoEvents()
      End While
      ' The flag is set before the shared holder is replaced so the callback only ever sees this
      ' call's holder.
      _IsProcessing = True

      ' Save for use by socket callback method
      _holdSCTypeData = holdData

      _holdDBError = ""
      _hadDBError = False

      Dim MyTELTANORInfo As ServerCommandInfo

      Dim newColumn As DataColumn

      Try

         With _holdSCTypeData

            .MasterfileData = Nothing
            ' MasterfileData is rebuilt on every call with eleven columns. All are strings except
            ' SeqNo, which is Double so the view sorts numerically (the string "10" would sort
            ' before "2"). OriginalType keeps the Type value as loaded so later key changes can be
            ' detected.
            .MasterfileData = New DataTable("MasterfileData")

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "Type"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "Description"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "Abbrev"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "Category"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "TypeActual"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "UseFlag"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "AuditID"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "AuditDate"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "AuditTime"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "SeqNo"
            newColumn.DataType = System.Type.GetType("System.Double")
            .MasterfileData.Columns.Add(newColumn)

            newColumn = New System.Data.DataColumn()
            newColumn.ColumnName = "OriginalType"
            newColumn.DataType = System.Type.GetType("System.String")
            .MasterfileData.Columns.Add(newColumn)

         End With

      Catch ex As Exception
         ' nop
      End Try

      ' Number of records returned
      '  Set to -1 so we can test a 0 record return value
      _numOfRecsReturned = -1

      ' Cached mode means ProcessGetSCTypeMasterfile receives every record at once through
      ' NotifyReceiveComplete.
      EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
      EntryPoint._SCB.ResetRecords()
      EntryPoint._SCB.SuppressStatus = True

      AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf GlobalServerCalls.ProcessGetSCTypeMasterfile
      AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout

      _mySocket = EntryPoint._MySocketProxy
      _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
      ' The request body is holdData.ToString(), sent under command STR_03 option "19" to HRCART.
      MyTELTANORInfo = New ServerCommandInfo(_mySocket.TaskInfo, STR_03, "19", "00", "N", holdData.ToString())

      With _mySocket
         .CommandInfo = MyTELTANORInfo
         .SendCommand(.TaskInfo, .CommandInfo)
      End With

      ' Returns only after the handler has cleared the flag, either after adding rows or after
      ' finding no data.
      While _IsProcessing
         Application.DoEvents()
      End While

      Try
         RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf GlobalServerCalls.ProcessGetSCTypeMasterfile
      Catch ex As Exception
      End Try
      Try
         RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
      Catch ex As Exception
      End Try

      ' Set the sort order of the data
      '
      Try
         Dim sortField As String = ""
         Dim sortDirection As String = ""
         Dim sortString As String = ""

         ' Sort by sequence number
         sortField = "SeqNo"
         sortDirection = " " & "ASC"
         sortString = "{0} {1}"

         ' Sorting by SeqNo ascending keeps the view in the order in which the rows were received.
         _holdSCTypeData.MasterfileData.DefaultView.Sort = _
             String.Format(sortString, sortField, sortDirection)

      Catch ex As Exception
         ' nop
      End Try


      holdData = _holdSCTypeData
      If Not _hadDBError Then
         Return True
      Else
         holdData.DBError = _holdDBError
         Return False
      End If

   End Function

   ''' <summary>
   ''' Cuts the cached records into rows, turns each row into an M_PERS_SC_TYPE, and adds it to
   ''' MasterfileData. Every status other than STR_03 is recorded as an error.
   ''' </summary>
   Private Shared Sub ProcessGetSCTypeMasterfile(ByVal sender As Object,
                                            ByRef MH As TELTANORSocketProxy.MessageHeaderNET,
                                            ByVal strInfo As String,
                                            ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

      Dim rows() As String
      Dim ServerRows() As String
      Dim UBNdx As Integer
      Dim RowLength As Integer
      Dim myRow As DataRow

      ' Replies for other commands are ignored and leave _IsProcessing set, so the caller keeps
      ' waiting.
      If MH.strCmd <> STR_03 Then Exit Sub
      If MH.strOption <> "19" Then Exit Sub

      ' Check for no data (e.g. empty table) here, and Exit if none present
      '
      ServerRows = EntryPoint._SCB.Records
      ' An empty table clears the flag without an error, so the caller gets True and a table with
      ' columns but no rows.
      If ServerRows(LBound(ServerRows)) Is Nothing Then
         _IsProcessing = False
         Exit Sub
      End If

      ' Split the records
      rows = modGlobal.SplitRecords(ServerRows, CInt(MH.strRec_Size))

      Try

         Select Case MH.strStatus

            Case STR_03                                               ' Command/Inquiry data is being requested from the Server (Send)

               ' Rows may contain partial data set, so continue to append rows, until total requested
               '  records is returned from the server
               '
               RowLength = RETSYS.M_PERS_SC_TYPE.GetSize( _
                     EntryPoint._MySocketProxy.ServerDataType)

               ' Each split row is cut to the record size for the proxy's ServerDataType before
               ' FromString decodes it.
               For UBNdx = 0 To UBound(rows)

                  Dim scTypeRec As RETSYS.M_PERS_SC_TYPE = Nothing

                  With scTypeRec

                     scTypeRec = .FromString(Mid(rows(UBNdx), 1, RowLength), _
                           EntryPoint._MySocketProxy.ServerDataType)

                     ' The counter is incremented before use and continues from whatever value
                     ' holdData brought in. If it starts at 0, the rows get SeqNo 1, 2, 3 in
                     ' arrival order.
                     _holdSCTypeData.HighestSeqNum += 1

                     ' populate the dataRow with the field values
                     myRow = _holdSCTypeData.MasterfileData.NewRow()
                     myRow("Type") = .PsctType
                     myRow("Description") = .PsctDesc
                     myRow("Abbrev") = .PsctAbbr
                     myRow("Category") = .PsctCategory
                     myRow("TypeActual") = .PsctTypeActual
                     myRow("UseFlag") = .PsctUseFlag
                     myRow("AuditID") = .PsctAuditId
                     ' The audit date and time are stored as display strings, not as raw server
                     ' values.
                     myRow("AuditDate") = modGlobal.FormatTELTANORDateString(.PsctAuditDate, False)
                     myRow("AuditTime") = CoreRoutines.HPTimetoStr(.PsctAuditTime, False)
                     myRow("SeqNo") = _holdSCTypeData.HighestSeqNum.ToString()

                     ' Set field used to detect key changes
                     myRow("OriginalType") = .PsctType

                     ' Add the dataRow to the table
                     _holdSCTypeData.MasterfileData.Rows.Add(myRow)
                     ' AcceptChanges after each add marks the row Unchanged, so later edits show
                     ' up in RowState apart from loaded data.
                     _holdSCTypeData.MasterfileData.AcceptChanges()


                  End With

               Next

            ' STR_04, "05" and any other status all set the error flag, each with the server's
            ' info text as the message.
            Case STR_04                                               ' Command/Inquiry status is being returned from the Server (Send-Reply)

               _hadDBError = True
               _holdDBError = strInfo

            Case "05"                                                 ' Status from Caching module which handles data record requests  

               _hadDBError = True
               _holdDBError = strInfo

            Case Else                                                 ' Unanticipated status
               _hadDBError = True
               _holdDBError = strInfo

         End Select

      Catch ex As Exception
         ' A parse exception becomes the error message; rows added before it stay in the table.
         _hadDBError = True
         _holdDBError = ex.Message
      End Try

      ' Clears the flag after any status, but the early exits for other commands leave it
      ' untouched.
      _IsProcessing = False

   End Sub
#End Region

#Region "Methods--UpdateSCTypeMasterfile"

   ''' <summary>
   ''' Sends holdData.UpdateData() under command STR_04 option "19" to HRCART. No rows come back, so
   ''' holdData is returned unchanged apart from DBError on failure.
   ''' </summary>
   Friend Shared Function UpdateSCTypeMasterfile(ByRef holdData As SCTypeData) As Boolean

      'only allowing one message of this type to be sent at a time.  
      'wait if another one is being sent
      While _IsProcessing
         Application.DoEvents()
      End While
      _IsProcessing = True

      ' Save for use by socket callback method
      _holdSCTypeData = holdData

      _holdDBError = ""
      _hadDBError = False

      Dim MyTELTANORInfo As ServerCommandInfo

      EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
      EntryPoint._SCB.ResetRecords()
      EntryPoint._SCB.SuppressStatus = True

      AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessUpdateSCTypeMasterfile
      AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout

      _mySocket = EntryPoint._MySocketProxy
      _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
      MyTELTANORInfo = New ServerCommandInfo(_mySocket.TaskInfo, STR_04, "19", "00", "N", holdData.UpdateData())
      With _mySocket
         .CommandInfo = MyTELTANORInfo
         .SendCommand(.TaskInfo, .CommandInfo)
      End With

      While _IsProcessing
         Application.DoEvents()
      End While

      Try
         RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf GlobalServerCalls.ProcessUpdateSCTypeMasterfile
      Catch ex As Exception

      End Try
      Try
         RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf GlobalServerCalls.HandleTimeout
      Catch ex As Exception

      End Try

      holdData = _holdSCTypeData
      If Not _hadDBError Then
         Return True
      Else
         holdData.DBError = _holdDBError
         Return False
      End If
   End Function

   ''' <summary>
   ''' Statuses 01 and 02 keep the caller waiting. STR_03 reports success, and STR_04 or any other
   ''' status stores strInfo as the error.
   ''' </summary>
   Private Shared Sub ProcessUpdateSCTypeMasterfile(ByVal sender As Object, _
     ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
     ByVal strInfo As String, _
     ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

      Dim OptionStatus As String
      Dim rows() As String
      Dim ServerRows() As String
      Dim FoundPos As Integer
      Dim RowNdx As Integer
      Dim FoundKeyChange As Integer

      ' Replies to other commands are ignored and leave _IsProcessing set, so
      ' UpdateSCTypeMasterfile keeps waiting.
      If MH.strCmd <> STR_04 Then Exit Sub
      If MH.strOption <> "19" Then Exit Sub

      OptionStatus = MH.strStatus
      Select Case OptionStatus
         Case "01" '"Send back Max number of records for the Data Control Block"
            _IsProcessing = True

         Case "02" '"Processing multiple records for DCB"
            _IsProcessing = True

         Case STR_03 '"Send back success/failure of transaction"
            _IsProcessing = False
            _hadDBError = False
            Exit Sub

         Case STR_04 '"Send back Fatal Error Messages"
            _hadDBError = True
            _holdDBError = strInfo
            _IsProcessing = False

         Case Else
            _hadDBError = True
            _holdDBError = strInfo
            _IsProcessing = False
      End Select

   End Sub


#End Region

End Class

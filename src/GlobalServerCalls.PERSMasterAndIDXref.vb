' Runs blocking request-and-reply calls over a socket proxy to fetch and update personnel master
' records, ID cross-reference records and a retirement state record. Each public function prepares
' the shared callback object _SCB to cache records, attaches a matching Process handler plus
' HandleTimeout, and sends a command identified by a task and command/option codes. It then pumps
' the Windows message loop until the handler clears the shared _IsSearching and _IsProcessing
' flags. The handler checks the reply's command and option and detaches itself. On status STR_03
' it parses the cached records into a shared result field, and on STR_04 it stores the reply text
' as an error message. Because the flags, result fields and _SCB are shared, only one request can
' be in flight, and most functions return Nothing or False at once when either flag is set.
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

Partial Public NotInheritable Class GlobalServerCalls


       ''' <summary>
       ''' Returns the retirement state record, querying the server only while the shared field
       ''' _getRetirementStateInfo is Nothing; once it is filled, later calls return it with no
       ''' traffic. If the reply carried status STR_04 or no first record, the field stays Nothing
       ''' and the next call queries again.
       ''' </summary>
       Public Shared Function GetRetirementStateInfo(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As RetirementStateInfo
           If _getRetirementStateInfo Is Nothing Then
               ' Unlike the other calls, this one waits for a request already in flight to finish
               ' instead of giving up, because it needs _SCB and the flags to itself.
               Do While _IsProcessing Or _IsSearching
                   System.Windows.Forms.Application.DoEvents()
               Loop


               Dim strSendInfo As String = ""
               ' Caching makes the reply data readable through _SCB.Records in the handler, and
               ' ResetRecords runs first so the handler does not read records from an earlier
               ' request.
               _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
               _SCB.ResetRecords()
               _SCB.SuppressStatus = True

               AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
               AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
               ' Uses task HRE/HRPPMN/GENERAL with command 12, option 20 and an empty payload; the
               ' task is stored on SearchSocket and read back from it when sending.
               SearchSocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
               Dim search_cmd As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "12", "20", "00", "N", strSendInfo)

               ' Only _IsProcessing serves as the busy signal here, and the handler clears it for
               ' any status on a 12/20 reply.
               _IsProcessing = True
               _getRetirementStateInfo = Nothing

               With SearchSocket
                   .CommandInfo = search_cmd
                   .SendCommand(.TaskInfo, .CommandInfo)
               End With


               Do While _IsProcessing
                   System.Windows.Forms.Application.DoEvents()
               Loop

               Try
                   ' Any reply status other than STR_03 or STR_04 ends the wait with both handlers
                   ' still attached, so they are detached here; detaching one that the handler
                   ' already removed has no effect.
                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
               Catch ex As Exception

               End Try

               Try
                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
               Catch ex As Exception

               End Try


           End If

           Return _getRetirementStateInfo
       End Function


       ''' <summary>
       ''' Completes GetRetirementStateInfo when a command 12, option 20 reply arrives. Replies with
       ''' other codes are ignored and leave _IsProcessing set, so the caller keeps waiting.
       ''' </summary>
       Private Shared Sub ProcessGetRetirementStateInfo(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

           Dim recs() As String = Nothing

           Select Case MH.strCmd
               Case "12"
                   Select Case MH.strOption
                       Case "20"
                           Select Case MH.strStatus
                               Case STR_03
                                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
                                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                   ' Get results
                                   recs = _SCB.Records
                                   ' The record is parsed only when the first cached entry is not
                                   ' Nothing; otherwise the shared field stays Nothing.
                                   If recs(LBound(recs)) IsNot Nothing Then
                                       _getRetirementStateInfo = New RetirementStateInfo(recs(0))
                                   End If

                               Case STR_04
                                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementStateInfo
                                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                           End Select
                           ' Cleared for every status of a 12/20 reply, not only STR_03 and
                           ' STR_04, and this is what releases the caller's wait loop.
                           _IsProcessing = False
                   End Select
           End Select

       End Sub


       '*******************************************
       ' Functions for Accessing and Updating DMasterPERS 
       '*******************************************

       Public Shared Function GetDMasterPERSs(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal ssn As String) As DMasterPERS()
           ' Refuses to start while another request is in flight and returns Nothing instead of
           ' waiting.
           If _IsProcessing Or _IsSearching Then Return Nothing
           Dim strSendInfo As String = ssn

           _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
           _SCB.ResetRecords()
           _SCB.SuppressStatus = True
           ' Removing before adding leaves exactly one subscription of each handler even if an
           ' earlier call left one attached, so one reply is not handled twice.
           RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS
           AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS
           RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
           AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

           ' _IsSearching stays True until the handler sees the reply, and the handler then holds
           ' _IsProcessing True while it parses. The two waits below therefore cover the whole
           ' round trip.
           _IsProcessing = False
           _IsSearching = True

           ' Preset so that an STR_04 reply, an unmatched status or an exception before parsing
           ' returns a one-element array whose entry was never filled from a parsed record.
           ReDim _GetDMasterPERSResults(0)
           _GetDMasterPERSResult = New DMasterPERS()
           _GetDMasterPERSResultErrorMsg = ""
           Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
           ' Sends command 03, option 08 on task HRE/HRCART/GENERAL with the ssn as the payload;
           ' ProcessGetDMasterPERS matches on the same two codes.
           Dim search_cmd As New ServerCommandInfo(task, "03", "08", "00", "N", strSendInfo)
           SearchSocket.SendCommand(task, search_cmd)

           Do While _IsSearching
               Windows.Forms.Application.DoEvents()
           Loop

           Do While _IsProcessing
               Windows.Forms.Application.DoEvents()
           Loop

           ' Any error text is left only in _GetDMasterPERSResultErrorMsg and is not returned, so
           ' the array alone cannot show whether the server reported an error.
           GetDMasterPERSs = _GetDMasterPERSResults

       End Function


       ''' <summary>
       ''' Parses the reply to GetDMasterPERSs into the shared _GetDMasterPERSResults array.
       ''' </summary>
       Private Shared Sub ProcessGetDMasterPERS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

           ' Replies for other commands fall through untouched, so this handler stays attached
           ' until its own 03/08 reply arrives.
           If MH.strCmd <> "03" Or MH.strOption <> "08" Then Exit Sub

           Try
               ' Setting _IsProcessing before clearing _IsSearching means the caller never sees
               ' both flags False while parsing is still under way.
               _IsProcessing = True
               _IsSearching = False
               RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDMasterPERS
               RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

               Dim recs() As String = _SCB.Records

               Select Case MH.strStatus
                   Case STR_03
                       Dim recSize As Integer = D_MASTER_PERS.GetSize(_MySocketProxy.ServerDataType)
                       ' SplitRecords receives the cached strings and the record size for the
                       ' server's data type, and each string it returns is parsed as one record;
                       ' both the size and the parse use _MySocketProxy's data type rather than
                       ' SearchSocket's.
                       Dim Recs2() As String = SplitRecords(recs, recSize)
                       ' The array is resized to the record count before parsing, so an exception
                       ' partway through keeps the entries already parsed and leaves the later
                       ' ones at their default.
                       ReDim _GetDMasterPERSResults(Recs2.Length - 1)
                       Dim D_WORK1 As D_MASTER_PERS
                       For i As Integer = 0 To Recs2.Length - 1
                           _GetDMasterPERSResult = New DMasterPERS()
                           D_WORK1 = New D_MASTER_PERS("")
                           ' A new DMasterPERS is made for each record so every array entry is
                           ' separate, and _GetDMasterPERSResult ends up holding the last record
                           ' parsed.
                           _GetDMasterPERSResult.Value = D_WORK1.FromString(Recs2(i), _MySocketProxy.ServerDataType)
                           _GetDMasterPERSResults(i) = _GetDMasterPERSResult
                       Next i
                   Case STR_04
                       _GetDMasterPERSResultErrorMsg = Trim(strInfo)
               End Select

           Catch ex As Exception
               ' Any split or parse failure becomes the error text, and Finally then clears
               ' _IsProcessing so the caller's wait loop still ends.
               _GetDMasterPERSResultErrorMsg = ex.Message
           Finally
               _IsProcessing = False
           End Try

       End Sub

       ''' <summary>
       ''' Sends DMasterPERS updates for ssn9. More than maxrecs records are split across several
       ''' commands. Returns True only when no error text came back.
       ''' </summary>
       Public Shared Function UpdateDMasterPERSs(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal ssn9 As String, ByVal reccount As Integer, ByVal updaterecs() As DMasterPERS) As Boolean

           ' A busy refusal returns the same False as a server error, with no error text set.
           If _IsProcessing Or _IsSearching Then Return False

           Dim strSendInfo As String = ""
           _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
           _SCB.ResetRecords()
           _SCB.SuppressStatus = True
           RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
           AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
           RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
           AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

           _IsProcessing = False
           _IsSearching = True

           _UpdateDMasterPERSResultErrorMsg = ""
           Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
           Dim lrecs As Integer = D_MASTER_PERS.GetSize(_MySocketProxy.ServerDataType)
           ' Each record on the wire is its UpdateType followed by the record text, so lrec allows
           ' one character for UpdateType on top of the record size.
           Dim lrec As Integer = 1 + lrecs
           ' Keeps each command's record data within 8000 characters: with a record size of 199,
           ' lrec is 200 and maxrecs is 40.
           Dim maxrecs As Integer = Math.Floor(8000 / lrec)
           Dim sb As StringBuilder
           Dim update_cmd As ServerCommandInfo
           ' i starts at 0 and carries the index of the next record to send across all batches.
           Dim i As Integer

           ' With reccount 100 and maxrecs 40, the loop sends records 0–39 and 40–79 and stops
           ' when 20 remain; the code after it then sends 80–99 with count 020. When exactly
           ' maxrecs remain, they go in that final command.
           If reccount > maxrecs Then
               ' Break it up into several commands
               Do While reccount - i > maxrecs
               sb = New StringBuilder(32 + (maxrecs * lrec))
               ' Every payload starts with ssn9, the batch count as three digits and 20 spaces,
               ' which matches the 32 characters reserved in the capacity when ssn9 has nine
               ' characters; the record data follows.
               sb.Append(ssn9 & Format(maxrecs, "000") & Space(20))
               ' The end bound is read once on entry, and the For loop leaves i one past its last
               ' value, so after a batch of 40 starting at 0, i is 40.
               For i = i To i + maxrecs - 1
                   sb.Append(updaterecs(i).UpdateType & updaterecs(i).Value.AsString(_MySocketProxy.ServerDataType))
               Next
               strSendInfo = sb.ToString
               update_cmd = New ServerCommandInfo(task, "04", "04", "00", "N", strSendInfo)
               ' Flags and both handlers are set up again before each batch because
               ' ProcessUpdateDMasterPERS detaches itself and clears _IsSearching on every 04/04
               ' reply.
               _IsProcessing = False
               _IsSearching = True
               RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
               AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
               RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
               AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
               SearchSocket.SendCommand(task, update_cmd)
               ' Each batch is sent only after the previous reply has been fully handled, because
               ' all batches share _SCB, the flags and the error field.
               Do While _IsSearching
                   Windows.Forms.Application.DoEvents()
               Loop

               Do While _IsProcessing
                   Windows.Forms.Application.DoEvents()
               Loop

               ' If a batch reports an error, the later batches are never sent.
               If _UpdateDMasterPERSResultErrorMsg <> "" Then
                   Return False
               End If
               Loop

               ' The last command carries the remaining reccount - i records. _IsProcessing is
               ' already False after the batch waits, so only _IsSearching is raised.
               sb = New StringBuilder(32 + ((reccount - i) * lrec))
               sb.Append(ssn9 & Format(reccount - i, "000") & Space(20))
               ' After the loop above i is the first record no earlier command sent, so this loop
               ' picks up there.
               For i = i To reccount - 1
                   sb.Append(updaterecs(i).UpdateType & updaterecs(i).Value.AsString(_MySocketProxy.ServerDataType))
               Next i
               strSendInfo = sb.ToString
               update_cmd = New ServerCommandInfo(task, "04", "04", "00", "N", strSendInfo)
               _IsSearching = True
               RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
               AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
               RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
               AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
               ' The waits after the If cover this last command. Its reply alone decides the
               ' return value, since an earlier batch error has already returned False.
               SearchSocket.SendCommand(task, update_cmd)
           Else
               ' A reccount from zero up to maxrecs goes out as a single command; with zero, the
               ' payload is only the header with count 000.
               sb = New StringBuilder(32 + reccount * lrec)
               sb.Append(ssn9 & Format(reccount, "000") & Space(20))
               Dim j As Integer
               For j = 0 To reccount - 1
                   sb.Append(updaterecs(j).UpdateType & updaterecs(j).Value.AsString(_MySocketProxy.ServerDataType))
               Next j
               strSendInfo &= sb.ToString
               update_cmd = New ServerCommandInfo(task, "04", "04", "00", "N", strSendInfo)
               update_cmd.NumberOfRecords = Format(reccount, "000")
               SearchSocket.SendCommand(task, update_cmd)
           End If

           Do While _IsSearching
               Windows.Forms.Application.DoEvents()
           Loop

           Do While _IsProcessing
               Windows.Forms.Application.DoEvents()
           Loop

           ' True whenever no handled reply set error text, so a reply with a status other than
           ' STR_03 or STR_04 also counts as success.
           UpdateDMasterPERSs = (_UpdateDMasterPERSResultErrorMsg = "")
       End Function


       ''' <summary>
       ''' Records the outcome of each update command. On STR_03 nothing is stored, so the empty
       ''' error text set by the caller stands for success.
       ''' </summary>
       Private Shared Sub ProcessUpdateDMasterPERS(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
           If MH.strCmd = "04" And MH.strOption = "04" Then
               Try
                   _IsProcessing = True
                   _IsSearching = False
                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDMasterPERS
                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                   Dim recs() As String = _SCB.Records
                   Select Case MH.strStatus
                       Case STR_03
                       Case STR_04
                           _UpdateDMasterPERSResultErrorMsg = Trim(strInfo)
                   End Select

               Catch ex As Exception

               Finally
                   ' Cleared even if the handler throws, so the update caller's wait loop ends
                   ' once a 04/04 reply arrives; a caught exception leaves the error text
                   ' unchanged.
                   _IsProcessing = False
               End Try
           End If


       End Sub

       ''' <summary>
       ''' Looks up the ID cross-reference for ssn9 with command 03, option 09. Returns Nothing if
       ''' busy; otherwise returns the object left by ProcessGetDPERSIDXREF, with any error reason
       ''' left in _GetDPERSIDXREFResultErrorMsg.
       ''' </summary>
       Public Shared Function GetDPERSIDXREF(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal ssn9 As String) As DPERSIDXREF
           If _IsProcessing Or _IsSearching Then Return Nothing
           Dim strSendInfo As String = ssn9

           _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
           _SCB.ResetRecords()
           _SCB.SuppressStatus = True
           RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF
           AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF
           RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
           AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

           _IsProcessing = False
           _IsSearching = True

           ' Preset to a blank object so that, once the request is sent, an STR_04 reply or a
           ' failed parse returns this blank object instead of Nothing or an earlier result.
           _GetDPERSIDXREFResult = New DPERSIDXREF()
           _GetDPERSIDXREFResultErrorMsg = ""
           Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
           Dim search_cmd As New ServerCommandInfo(task, "03", "09", "00", "N", strSendInfo)
           SearchSocket.SendCommand(task, search_cmd)

           Do While _IsSearching
               Windows.Forms.Application.DoEvents()
           Loop

           Do While _IsProcessing
               Windows.Forms.Application.DoEvents()
           Loop

           GetDPERSIDXREF = _GetDPERSIDXREFResult

       End Function

       ''' <summary>
       ''' Fills _GetDPERSIDXREFResult from a 03/09 reply, setting _IsProcessing before clearing
       ''' _IsSearching just as the master-record handler does.
       ''' </summary>
       Private Shared Sub ProcessGetDPERSIDXREF(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
           If MH.strCmd = "03" And MH.strOption = "09" Then
               Try
                   _IsProcessing = True
                   _IsSearching = False
                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF
                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                   Dim recs() As String = _SCB.Records
                   Select Case MH.strStatus
                       Case STR_03
                           _GetDPERSIDXREFResult = New DPERSIDXREF()
                           Dim d_worker As New D_PERS_ID_XREF("")
                           ' Only the first cached record is parsed. An exception leaves its message as the
                           ' error text, and the result stays the blank object set before sending.
                           _GetDPERSIDXREFResult.Value = d_worker.FromString(recs(0), _MySocketProxy.ServerDataType)
                       Case STR_04
                           _GetDPERSIDXREFResultErrorMsg = Trim(strInfo)
                   End Select

               Catch ex As Exception
                   _GetDPERSIDXREFResultErrorMsg = ex.Message

               Finally
                   _IsProcessing = False
               End Try
           End If


       End Sub

       ''' <summary>
       ''' Sends one cross-reference record for ssn9 as command 04, option 05. Returns True when no
       ''' error text came back, and False at once if busy.
       ''' </summary>
       Public Shared Function UpdateDPERSIDXREF(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal ssn9 As String, ByVal updaterec As DPERSIDXREF) As Boolean
           If _IsProcessing Or _IsSearching Then Return False
           Dim strSendInfo As String = ""

           _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
           _SCB.ResetRecords()
           _SCB.SuppressStatus = True
           RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
           AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
           RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
           AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

           _IsProcessing = False
           _IsSearching = True

           _UpdateDPERSIDXREFResultErrorMsg = ""
           Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
           Dim lrecs As Integer = D_PERS_ID_XREF.GetSize(_MySocketProxy.ServerDataType)
           ' The capacity is nine characters of ssn9 and 20 spaces plus the record size; there is
           ' no count field, since exactly one record is sent.
           Dim sb As New StringBuilder(29 + lrecs)
           sb.Append(ssn9 & Space(20))
           sb.Append(updaterec.AsString())
           strSendInfo = sb.ToString
           Dim update_cmd As New ServerCommandInfo(task, "04", "05", "00", "N", strSendInfo)
           SearchSocket.SendCommand(task, update_cmd)

           Do While _IsSearching
               Windows.Forms.Application.DoEvents()
           Loop

           Do While _IsProcessing
               Windows.Forms.Application.DoEvents()
           Loop

           UpdateDPERSIDXREF = (_UpdateDPERSIDXREFResultErrorMsg = "")
       End Function


       ''' <summary>
       ''' Stores the trimmed error text from a 04/05 reply, while STR_03 leaves the empty text that
       ''' means success. Exceptions are discarded so that Finally can release the caller.
       ''' </summary>
       Private Shared Sub ProcessUpdateDPERSIDXREF(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
           If MH.strCmd = "04" And MH.strOption = "05" Then
               Try
                   _IsProcessing = True
                   _IsSearching = False
                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSIDXREF
                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                   Dim recs() As String = _SCB.Records
                   Select Case MH.strStatus
                       Case STR_03
                       Case STR_04
                           _UpdateDPERSIDXREFResultErrorMsg = Trim(strInfo)
                   End Select

               Catch ex As Exception

               Finally
                   _IsProcessing = False
               End Try
           End If


       End Sub

       ''' <summary>
       ''' Looks up a cross-reference by its id instead of by ssn, using command 03, option 11 and
       ''' the same send-and-wait steps.
       ''' </summary>
       Public Shared Function GetDPERSIDXREF_BY_XREF(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal id As String) As DPERSIDXREF
           If _IsProcessing Or _IsSearching Then Return Nothing
           ' The id is sent as a fixed 10-character field padded with spaces by
           ' GetFixedLengthString.
           Dim strSendInfo As String = GetFixedLengthString(id, 10, " "c, True)

           _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
           _SCB.ResetRecords()
           _SCB.SuppressStatus = True
           RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF
           AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF
           RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
           AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

           _IsProcessing = False
           _IsSearching = True

           _GetDPERSIDXREFResultByXref = New DPERSIDXREF()
           _GetDPERSIDXREFResultByXrefErrorMsg = ""
           Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
           Dim search_cmd As New ServerCommandInfo(task, "03", "11", "00", "N", strSendInfo)
           SearchSocket.SendCommand(task, search_cmd)

           Do While _IsSearching
               Windows.Forms.Application.DoEvents()
           Loop

           Do While _IsProcessing
               Windows.Forms.Application.DoEvents()
           Loop

           GetDPERSIDXREF_BY_XREF = _GetDPERSIDXREFResultByXref

       End Function

       ''' <summary>
       ''' Fills _GetDPERSIDXREFResultByXref from the first cached record of a 03/11 reply, and an
       ''' exception's message becomes the error text.
       ''' </summary>
       Private Shared Sub ProcessGetDPERSIDXREF_BY_XREF(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
           If MH.strCmd = "03" And MH.strOption = "11" Then
               Try
                   _IsProcessing = True
                   _IsSearching = False
                   RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSIDXREF_BY_XREF
                   RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                   Dim recs() As String = _SCB.Records
                   Select Case MH.strStatus
                       Case STR_03
                           _GetDPERSIDXREFResultByXref = New DPERSIDXREF()
                           Dim d_worker As New D_PERS_ID_XREF("")
                           _GetDPERSIDXREFResultByXref.Value = d_worker.FromString(recs(0), _MySocketProxy.ServerDataType)
                       Case STR_04
                           ' Error text is stored as received, without the Trim that the other
                           ' handlers apply.
                           _GetDPERSIDXREFResultByXrefErrorMsg = strInfo
                   End Select

               Catch ex As Exception
                   _GetDPERSIDXREFResultByXrefErrorMsg = ex.Message

               Finally
                   _IsProcessing = False
               End Try
           End If


       End Sub


       ''' <summary>
       ''' Looks up a DSTRSIDXREF for ssn9 with command 03, option 24 using the same send-and-wait
       ''' steps. Returns Nothing if busy; otherwise returns whatever ProcessGetDSTRSIDXREF leaves
       ''' in _GetDSTRSIDXREFResult.
       ''' </summary>
       Public Shared Function GetDSTRSIDXREF(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal ssn9 As String) As DSTRSIDXREF
           If _IsProcessing Or _IsSearching Then Return Nothing
           Dim strSendInfo As String = ssn9

           _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
           _SCB.ResetRecords()
           _SCB.SuppressStatus = True
           RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDSTRSIDXREF
           AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetDSTRSIDXREF
           RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
           AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

           _IsProcessing = False
           _IsSearching = True

           ' Preset so that a reply which stores nothing returns a blank object, not Nothing or a
           ' stale earlier result.
           _GetDSTRSIDXREFResult = New DSTRSIDXREF()
           _GetDSTRSIDXREFResultErrorMsg = ""
           Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
           Dim search_cmd As New ServerCommandInfo(task, "03", "24", "00", "N", strSendInfo)
           SearchSocket.SendCommand(task, search_cmd)

           Do While _IsSearching
               Windows.Forms.Application.DoEvents()
           Loop

           Do While _IsProcessing
               Windows.Forms.Application.DoEvents()
           Loop

           GetDSTRSIDXREF = _GetDSTRSIDXREFResult

       End Function


   End Class

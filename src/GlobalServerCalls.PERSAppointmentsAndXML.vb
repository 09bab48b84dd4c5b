' Sends cross-reference, appointment and XML requests and updates to the server through a socket
' proxy, and makes each call look synchronous by pumping the message loop until its reply has been
' handled. Every public function first refuses to run while the shared flags _IsProcessing or
' _IsSearching are set. It then sets up the shared callback object EntryPoint._SCB to cache
' records, attaches its paired Process handler and HandleTimeout, sets _IsSearching, sends the
' command and waits. The paired handler accepts only its own command and option codes, detaches
' itself, parses the cached records or keeps the error text, and clears _IsProcessing in Finally.
' Results and error texts travel through shared fields, so only one request can be outstanding at
' a time.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.QSSSConstants

Partial Public NotInheritable Class GlobalServerCalls

    ''' <summary>
    ''' Handles NotifyReceiveComplete for command STR_03, option "24". It turns the first cached
    ''' record into the shared _GetDSTRSIDXREFResult, or stores the server's trimmed error text.
    ''' </summary>
    Private Shared Sub ProcessGetDSTRSIDXREF(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' The reply is taken only when both the command and the option match. Self-removal below
        ' keeps a later reply for another request from reaching this parser.
        If MH.strCmd = STR_03 And MH.strOption = "24" Then
            Try
                ' _IsProcessing is raised before _IsSearching is lowered, so there is no moment
                ' when both flags are clear. A waiting caller therefore moves from its first wait
                ' loop into the second and cannot return before parsing ends.
                _IsProcessing = True
                _IsSearching = False
                ' The handler is detached as soon as its reply arrives, together with the timeout
                ' handler. The next request can then attach its own pair without this one also
                ' firing.
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDSTRSIDXREF
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case STR_03
                        _GetDSTRSIDXREFResult = New DSTRSIDXREF
                        Dim XrefRecord As New Databases.RETSYS.D_STRS_ID_XREF
                        ' Only strRecords(0) is parsed. If the cache holds no record, the index
                        ' raises and the Catch stores that message as the error text.
                        _GetDSTRSIDXREFResult.Value = XrefRecord.FromString(strRecords(0), EntryPoint._MySocketProxy.ServerDataType)
                    Case STR_04
                        _GetDSTRSIDXREFResultErrorMsg = Trim(strInfo)
                    Case Else
                End Select
            Catch ex As Exception
                _GetDSTRSIDXREFResultErrorMsg = ex.Message
            Finally
                ' Clearing here in Finally lets the caller's wait loop end even when parsing
                ' throws. The exception message is kept as the error text, so the caller can tell
                ' it from a valid result.
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends a single cross-reference record to the server as command "04", option "23", and waits
    ''' for ProcessUpdateDSTRSIDXREF to report the outcome. It returns False at once if another
    ''' request is in flight.
    ''' </summary>
    Public Shared Function UpdateDSTRSIDXREF(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                     ByVal ssn9 As String,
                                     ByVal updaterec As DSTRSIDXREF) As Boolean
        Dim XRefUpdateParms As String = ""
        ' Both flags are shared by every request in this class. Either one being set means a reply
        ' is still pending or being parsed, and starting another request would overwrite its
        ' handler and result fields.
        If _IsProcessing Or _IsSearching Then
            Return False
        End If

        ' The callback object is set to cache records and its record cache is emptied. The handler
        ' then reads only this reply's records from EntryPoint._SCB.Records.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True

        ' Removing before adding keeps exactly one subscription. RemoveHandler on a delegate that
        ' is not attached does nothing, so repeated calls never stack duplicate handlers that
        ' would process one reply twice.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDSTRSIDXREF
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDSTRSIDXREF

        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        ' _IsSearching stays True until the matching handler runs. That is the signal the first
        ' wait loop below polls.
        _IsProcessing = False
        _IsSearching = True
        _UpdateDSTRSIDXREFResultErrorMsg = ""
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sciToClient As ServerCommandInfo

        Dim recsize As Integer = Databases.RETSYS.D_STRS_ID_XREF.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        ' The capacity matches the payload: a nine-character ssn9 plus 20 spaces is 29 characters,
        ' followed by one record of recsize characters.
        Dim sb As New Text.StringBuilder(29 + recsize)

        sb.Append(ssn9 + Space(20))
        sb.Append(updaterec.AsString)
        XRefUpdateParms = sb.ToString
        ' The codes "04" and "23" are the ones ProcessUpdateDSTRSIDXREF checks through MH.strCmd
        ' and MH.strOption. Changing one side alone would leave the handler ignoring the reply.
        sciToClient = New ServerCommandInfo(ti, "04", "23", "00", "N", XRefUpdateParms)
        SearchSocket.SendCommand(ti, sciToClient)

        ' Application.DoEvents keeps the message loop running while the caller waits. The first
        ' loop ends when the handler lowers _IsSearching, and the second ends when its Finally
        ' lowers _IsProcessing.
        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While

        ' Returns True whenever the error text is still empty. That happens after status STR_03,
        ' after any status outside the two handled cases, and when the handler's Try fails, since
        ' its Catch stores nothing.
        Return (_UpdateDSTRSIDXREFResultErrorMsg = "")

    End Function

    ''' <summary>
    ''' Handles the reply to the cross-reference update. It only records the trimmed error text when
    ''' the status is STR_04.
    ''' </summary>
    Private Shared Sub ProcessUpdateDSTRSIDXREF(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = STR_04 And MH.strOption = "23" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDSTRSIDXREF
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case STR_03
                        'update successful
                    Case STR_04
                        _UpdateDSTRSIDXREFResultErrorMsg = Trim(strInfo)
                    Case Else
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Looks up one cross-reference record by id, using command "03" and option "25", and returns
    ''' the shared result once ProcessGetDSTRSIDXREF_BY_XREF has run. It returns Nothing only when
    ''' another request is already in flight.
    ''' </summary>
    Public Shared Function GetDSTRSIDXREF_BY_XREF(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal id As String) As DSTRSIDXREF
        Dim SearchParms As String
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If

        ' The id is sent as a fixed ten-character field filled with spaces.
        SearchParms = CoreRoutines.GetFixedLengthString(id, 10, " "c, True)
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDSTRSIDXREF_BY_XREF
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDSTRSIDXREF_BY_XREF
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = False
        _IsSearching = True
        ' The result is pre-set to an empty DSTRSIDXREF. On an error reply the caller gets that
        ' empty instance rather than Nothing, and must check _GetDSTRSIDXREFResultByXrefErrorMsg
        ' to tell the two apart.
        _GetDSTRSIDXREFResultByXref = New DSTRSIDXREF
        _GetDSTRSIDXREFResultByXrefErrorMsg = ""
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sciToClient As ServerCommandInfo
        sciToClient = New ServerCommandInfo(ti, "03", "25", "00", "N", SearchParms)
        SearchSocket.SendCommand(ti, sciToClient)
        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
        Return _GetDSTRSIDXREFResultByXref
    End Function
    ''' <summary>
    ''' Handles the reply to the lookup by id. It parses the first cached record into
    ''' _GetDSTRSIDXREFResultByXref or keeps the server's text, and keeps an exception's message as
    ''' the error.
    ''' </summary>
    Private Shared Sub ProcessGetDSTRSIDXREF_BY_XREF(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = STR_03 And MH.strOption = "25" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDSTRSIDXREF_BY_XREF
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case STR_03
                        _GetDSTRSIDXREFResultByXref = New DSTRSIDXREF
                        Dim XrefRecord As New Databases.RETSYS.D_STRS_ID_XREF
                        _GetDSTRSIDXREFResultByXref.Value = XrefRecord.FromString(strRecords(0), EntryPoint._MySocketProxy.ServerDataType)
                    Case STR_04
                        _GetDSTRSIDXREFResultByXrefErrorMsg = strInfo
                    Case Else
                End Select
            Catch ex As Exception
                _GetDSTRSIDXREFResultByXrefErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Requests every appointment record for one SSN in a district, or in all districts, using
    ''' command "03" and option "10". It returns the array that ProcessGetDPERSAPPT builds.
    ''' </summary>
    Public Shared Function GetDPERSAPPT(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal DiNo As String, ByVal ssn9 As String, Optional AllDistricts As Boolean = False) As DPERSAPPT()
        Dim SearchParms As String
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        ' The search key is a three-character district field followed by ssn9.
        SearchParms = CoreRoutines.GetFixedLengthString(DiNo, 3, "0"c, False) & ssn9
        ' The Mid statement overwrites the first three characters in place. For DiNo "7" and
        ' AllDistricts True, the district field becomes three spaces while the SSN part is kept.
        If AllDistricts Then Mid(SearchParms, 1, 3) = "   "
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = False
        _IsSearching = True
        ' The array starts as one element holding Nothing. After an error reply or no match, the
        ' caller receives that one-element array rather than Nothing, and it is replaced only when
        ' status "03" is parsed.
        ReDim _GetDPERSAPPTResults(0)
        _GetDPERSAPPTResult = New DPERSAPPT
        _GetDPERSAPPTResultErrorMsg = ""
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sciToClient As ServerCommandInfo
        sciToClient = New ServerCommandInfo(ti, "03", "10", "00", "N", SearchParms)
        SearchSocket.SendCommand(ti, sciToClient)
        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
        Return _GetDPERSAPPTResults
    End Function
    ''' <summary>
    ''' Handles the appointment reply. On status "03" it splits the cached records into fixed-size
    ''' pieces and parses each one into a DPERSAPPT.
    ''' </summary>
    Private Shared Sub ProcessGetDPERSAPPT(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "03" And MH.strOption = "10" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetDPERSAPPT
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                ' The record width depends on the proxy's ServerDataType. The same value must be
                ' used here as when the records were built, or SplitRecords would cut the data at
                ' the wrong points.
                Dim RecSize As Integer = Databases.RETSYS.D_PERS_APPT.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case "03"
                        Dim tRecords() As String = modGlobal.SplitRecords(strRecords, RecSize)
                        ' The array is resized to exactly the number of split records, so the
                        ' placeholder element set by GetDPERSAPPT does not survive a successful
                        ' reply.
                        ReDim _GetDPERSAPPTResults(tRecords.Length - 1)
                        For i As Integer = 0 To tRecords.Length - 1
                            _GetDPERSAPPTResult = New DPERSAPPT
                            Dim tcr As New Databases.RETSYS.D_PERS_APPT
                            _GetDPERSAPPTResult.Value = tcr.FromString(tRecords(i), EntryPoint._MySocketProxy.ServerDataType)
                            _GetDPERSAPPTResults(i) = _GetDPERSAPPTResult
                        Next
                    Case "04"
                        _GetDPERSAPPTResultErrorMsg = Trim(strInfo)
                    Case Else
                End Select
            Catch ex As Exception
                _GetDPERSAPPTResultErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends a batch of appointment records for one district and SSN as command "04", option "06".
    ''' It returns True when the server reports no error.
    ''' </summary>
    Public Shared Function UpdateDPERSAPPT(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                           ByVal Dino As String,
                                           ByVal ssn9 As String,
                                           ByVal reccount As Integer,
                                           ByVal updaterecs() As DPERSAPPT) As Boolean
        Dim ApptUpdateParms As String = ""

        If _IsProcessing Or _IsSearching Then
            Return False
        End If

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = False
        _IsSearching = True
        _UpdateDPERSAPPTResultErrorMsg = ""
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sciToClient As ServerCommandInfo

        Dim recsize As Integer = Databases.RETSYS.D_PERS_APPT.GetSize(EntryPoint._MySocketProxy.ServerDataType)
        ' The header is 3 district characters, 9 SSN characters, 3 count characters and 20 spaces,
        ' which makes 35. For reccount 4 the builder is sized for 35 plus four records.
        Dim sb As New Text.StringBuilder(35 + recsize * reccount)

        ' The count field comes from reccount as passed in, not from the number of records
        ' appended below.
        sb.Append(CoreRoutines.GetFixedLengthString(Dino, 3, "0"c, False) & ssn9 & CoreRoutines.GetFixedLengthString(reccount, 3, "0"c, False) & Space(20))
        ' A record is appended only when the entry, its Value.RpaSsn, and a non-blank RpaSsn are
        ' all present. Each appended record is serialized with the proxy's ServerDataType.
        If Not IsNothing(updaterecs) Then
            For i As Integer = 0 To updaterecs.Length - 1
                If Not updaterecs(i) Is Nothing Then
                    If Not updaterecs(i).Value.RpaSsn Is Nothing Then
                        If Not CoreRoutines.BlankStringValue(updaterecs(i).Value.RpaSsn) Then
                            sb.Append(updaterecs(i).Value.AsString(EntryPoint._MySocketProxy.ServerDataType))
                        End If
                    End If
                End If
            Next
        End If
        ApptUpdateParms = sb.ToString
        sciToClient = New ServerCommandInfo(ti, "04", "06", "00", "N", ApptUpdateParms)
        SearchSocket.SendCommand(ti, sciToClient)

        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While

        ' As with the cross-reference update, any reply other than status STR_04 leaves the error
        ' text empty, and so yields True.
        Return (_UpdateDPERSAPPTResultErrorMsg = "")

    End Function

    ''' <summary>
    ''' Handles the appointment update reply. It only keeps the trimmed error text when the status
    ''' is STR_04.
    ''' </summary>
    Private Shared Sub ProcessUpdateDPERSAPPT(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = STR_04 And MH.strOption = "06" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessUpdateDPERSAPPT
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case STR_03
                        'update successful
                    Case STR_04
                        _UpdateDPERSAPPTResultErrorMsg = Trim(strInfo)
                    Case Else
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Searches XML records with command "07", option "05", using the serialized search parameters.
    ''' It returns the array built by ProcessGetPERSXML, or Nothing when another request is in
    ''' flight.
    ''' </summary>
    Public Shared Function GetPERSXMLs(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, parms As PERSXMLSearchParms) As PERSXML()

        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim SearchParms As String = parms.AsString
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSXML
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSXML
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = False
        _IsSearching = True
        ' As in GetDPERSAPPT, an error reply or a reply with no parse leaves a one-element array
        ' holding Nothing.
        ReDim _GetPERSXMLResults(0)
        _GetPERSXMLResult = New PERSXML
        _GetPERSXMLResultErrorMsg = ""
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sciToClient As ServerCommandInfo
        sciToClient = New ServerCommandInfo(ti, "07", "05", "00", "N", SearchParms)
        SearchSocket.SendCommand(ti, sciToClient)
        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
        Return _GetPERSXMLResults
    End Function
    ''' <summary>
    ''' Handles the XML search reply, turning each split record into a PERSXML through FromString.
    ''' </summary>
    Private Shared Sub ProcessGetPERSXML(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "07" And MH.strOption = "05" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSXML
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case "03"
                        ' Here the split width comes from the reply header's strRec_Size rather
                        ' than from a fixed record layout, so each reply can state its own record
                        ' length.
                        Dim tRecords() As String = modGlobal.SplitRecords(strRecords, MH.strRec_Size)
                        ReDim _GetPERSXMLResults(tRecords.Length - 1)
                        For i As Integer = 0 To tRecords.Length - 1
                            _GetPERSXMLResult = New PERSXML
                            ' FromString's return value replaces the fresh instance, so each array
                            ' slot holds the parsed object.
                            _GetPERSXMLResult = _GetPERSXMLResult.FromString(tRecords(i))
                            _GetPERSXMLResults(i) = _GetPERSXMLResult
                        Next
                    Case "04"
                        _GetPERSXMLResultErrorMsg = Trim(strInfo)
                    Case Else
                End Select
            Catch ex As Exception
                _GetPERSXMLResultErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Requests XML download content with command "07", option "06". It returns the concatenated
    ''' reply text, "" after an error reply, or Nothing when another request is in flight.
    ''' </summary>
    Public Shared Function GetPERSXMLDownloads(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, parms As GetPERSXMLDownloadsParms) As String

        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Dim SearchParms As String = parms.AsString
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSXMLDownload
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSXMLDownload
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = False
        _IsSearching = True
        ' The result is reset to "" so that a reply which fails or carries an error status cannot
        ' return text left over from an earlier download.
        _GetPERSXMLDownloadResult = ""
        _GetPERSXMLDownloadResultErrorMsg = ""
        Dim ti As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim sciToClient As ServerCommandInfo
        sciToClient = New ServerCommandInfo(ti, "07", "06", "00", "N", SearchParms)
        SearchSocket.SendCommand(ti, sciToClient)
        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
        Return _GetPERSXMLDownloadResult
    End Function
    ''' <summary>
    ''' Handles the download reply by joining the cached records into one string.
    ''' </summary>
    Private Shared Sub ProcessGetPERSXMLDownload(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "07" And MH.strOption = "06" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetPERSXMLDownload
                RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
                Dim recsize As Integer
                Dim recs As Integer
                Dim strRecords() As String
                strRecords = EntryPoint._SCB.Records
                Select Case MH.strStatus
                    Case STR_03
                        Dim sb As New System.Text.StringBuilder
                        ' Records are appended in cache order, and Nothing entries are skipped.
                        ' For example, cached entries "ab", Nothing and "cd" give "abcd".
                        For i As Integer = 0 To strRecords.Length - 1
                            If Not strRecords(i) Is Nothing Then
                                recsize = strRecords(i).Length
                                recs = recs + recsize
                                sb.Append(strRecords(i))
                            End If
                        Next
                        _GetPERSXMLDownloadResult = sb.ToString
                    Case STR_04
                        _GetPERSXMLDownloadResultErrorMsg = Trim(strInfo)
                    Case Else
                End Select
            Catch ex As Exception
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub

End Class

' Sends lookup requests to the server through the shared socket callback _SCB and blocks the
' caller until the matching reply has been turned into results held in shared fields. Each public
' call sets the busy flags _IsSearching and _IsProcessing and switches _SCB to record caching. It
' then subscribes its own Process handler, resets its result fields, sends one command, and pumps
' Windows messages with DoEvents until the flags clear. The handler recognises its reply by
' command and option, or by the full task path, then unsubscribes itself, reads _SCB.Records and
' fills the result field before clearing the flag the caller waits on. The calls that check the
' flags return Nothing instead of sending while another request is pending.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.ConstantsAndStructures

Partial Public NotInheritable Class GlobalServerCalls

#Region "GetPPERSCAPDLXML"
    ''' <summary>
    ''' Returns Nothing without sending when a request is already pending. Otherwise it sends
    ''' command 07 option 05 with the parameters' string form. On success the result has one entry
    ''' per split record; after a STR_04 reply it is a one-element array holding Nothing, with the
    ''' server text in _GetPPERSCAPDLXMLResultErrorMsg.
    ''' </summary>
    Public Shared Function GetPPERSCAPDLXMLs(ByRef SearchSocket As TELTANORSocketProxy, parms As PPERSCAPDLXMLSearchParms) As PPERSCAPDLXML()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If

        Dim payload As String = parms.AsString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Removing before adding keeps a single subscription even if an earlier request left this
        ' handler attached; RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXML
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXML
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        ' The first wait loop below runs while _IsSearching is True; only the handler clears it,
        ' once the matching reply arrives.
        _IsSearching = True

        ' Reset before sending so a STR_04 reply yields a one-element array holding Nothing, not
        ' the results of a previous call.
        ReDim _GetPPERSCAPDLXMLResults(0)
        _GetPPERSCAPDLXMLResult = New PPERSCAPDLXML
        _GetPPERSCAPDLXMLResultErrorMsg = ""

        Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, "07", "05", "00", "N", payload)

        SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

        ' DoEvents keeps the UI message loop running during the wait, so other UI code can run
        ' here; a re-entrant lookup sees the flags set and returns Nothing. The first loop ends
        ' when the handler takes the reply, the second when it has filled the results.
        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _GetPPERSCAPDLXMLResults
    End Function
    ''' <summary>
    ''' Runs for every reply _SCB reports while subscribed; a reply with another command or option
    ''' is ignored and leaves the subscription in place.
    ''' </summary>
    Private Shared Sub ProcessGetPPERSCAPDLXML(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ' Both the command and the option must match for this handler to take the reply.
        If MH.strCmd = "07" And MH.strOption = "05" Then
            Try
                ' _IsProcessing is raised before _IsSearching is cleared, so a caller moving from
                ' its first wait loop to the second never sees both flags False before the results
                ' are filled.
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXML
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim RecordsRaw = _SCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        ' The header's strRec_Size goes through CInt, so a non-numeric size throws
                        ' and ends in the Catch below.
                        Dim Recs = modGlobal.SplitRecords(RecordsRaw, CInt(MH.strRec_Size))
                        ' One slot per split record, e.g. 3 records give indexes 0 to 2; an empty
                        ' split gives ReDim to -1, a zero-length array.
                        ReDim _GetPPERSCAPDLXMLResults(Recs.Length - 1)

                        For i = 0 To Recs.Length - 1
                            _GetPPERSCAPDLXMLResult = New PPERSCAPDLXML
                            ' FromString's return value replaces the fresh instance, and after the
                            ' loop _GetPPERSCAPDLXMLResult holds the last record parsed.
                            _GetPPERSCAPDLXMLResult = _GetPPERSCAPDLXMLResult.FromString(Recs(i))
                            _GetPPERSCAPDLXMLResults(i) = _GetPPERSCAPDLXMLResult
                        Next

                    Case STR_04
                        _GetPPERSCAPDLXMLResultErrorMsg = Trim(strInfo)
                End Select

            Catch ex As Exception
                _GetPPERSCAPDLXMLResultErrorMsg = ex.Message
            Finally
                ' Finally clears the flag even when parsing throws, so the caller's wait still
                ' ends. A failure part-way leaves the entries filled so far and Nothing in the
                ' rest, with the exception message as the error text.
                _IsProcessing = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same exchange as GetPPERSCAPDLXMLs but with command 07 option 06, and the reply comes back
    ''' as one string. It returns Nothing when another request is pending. It returns an empty
    ''' string after a STR_04 reply, and the server text then sits in
    ''' _GetPPERSCAPDLXMLDownloadResultErrorMsg.
    ''' </summary>
    Public Shared Function GetPPERSCAPDLXMLDownloads(ByRef SearchSocket As TELTANORSocketProxy, parms As GetPPERSCAPDLXMLDownloadsParms) As String
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If

        Dim payload As String = parms.AsString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXMLDownload
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXMLDownload
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True

        _GetPPERSCAPDLXMLDownloadResult = ""
        _GetPPERSCAPDLXMLDownloadResultErrorMsg = ""

        Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, "07", "06", "00", "N", payload)

        SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _GetPPERSCAPDLXMLDownloadResult
    End Function
    Private Shared Sub ProcessGetPPERSCAPDLXMLDownload(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = "07" And MH.strOption = "06" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetPPERSCAPDLXMLDownload
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim RecordsRaw = _SCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        Dim i As Integer
                        Dim recLen As Integer
                        Dim recSize As Integer
                        Dim s As New System.Text.StringBuilder
                        ' The raw records are not split by size; each non-Nothing entry is
                        ' appended in order, so for entries "AB", Nothing, "CD" the result is
                        ' "ABCD".
                        For i = 0 To RecordsRaw.Length - 1
                            If RecordsRaw(i) IsNot Nothing Then
                                recLen = RecordsRaw(i).Length
                                recSize += recLen
                                s.Append(RecordsRaw(i))
                            End If
                        Next
                        _GetPPERSCAPDLXMLDownloadResult = s.ToString

                    Case STR_04
                        _GetPPERSCAPDLXMLDownloadResultErrorMsg = Trim(strInfo)
                End Select

            Catch ex As Exception

            Finally
                ' Exceptions are discarded without an error message, but this still runs and ends
                ' the caller's second wait loop.
                _IsProcessing = False
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sends command 12 option 08 to the HR01/HRXSUB task with parms unchanged and waits on
    ''' _IsProcessing alone. It does not check for a pending request and does not use _IsSearching.
    ''' It returns a one-element array holding Nothing when the reply has no records, a STR_04 or
    ''' "05" status, or fails in parsing.
    ''' </summary>
    Friend Shared Function CallForPERSLoadHistory(ByRef SearchSocket As TELTANORSocketProxy, parms As String) As String()
        ReDim _PERSLoadHistoryRecords(0)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' No RemoveHandler first; the handler removes both subscriptions itself when a 12/08 reply
        ' arrives.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForPERSLoadHistory
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HR01", "HRXSUB", "GENERAL")
        Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, "12", "08", "00", "N", parms)
        SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _PERSLoadHistoryRecords
    End Function

    Private Shared Sub ProcessCallForPERSLoadHistory(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = "12" And MH.strOption = "08" Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForPERSLoadHistory
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Dim RecordsRaw = _SCB.Records
            ' LBound is 0 for a VB.NET array, so this tests the first cached record; when it is
            ' Nothing the caller keeps its one-element array.
            If RecordsRaw(LBound(RecordsRaw)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If
            Dim Records = SplitRecords(RecordsRaw, CInt(MH.strRec_Size), False)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        Dim Recs As Integer = CInt(MH.strRec_Size)
                        ' UBound is the last index, so this gives Records' length, e.g. 4 records
                        ' give indexes 0 to 3.
                        ReDim _PERSLoadHistoryRecords(UBound(Records))
                        For i = 0 To UBound(Records)
                            _PERSLoadHistoryRecords(i) = Records(i)
                        Next
                    ' These statuses copy nothing, so the caller's one-element array stays as it
                    ' is.
                    Case STR_04, "05"

                End Select
                ' _LastMessageHeader keeps the header of the last handled reply, status included,
                ' and is set only when the Select finishes without an exception.
                _LastMessageHeader = MH

            Catch ex As Exception
                ReDim _PERSLoadHistoryRecords(0)
            End Try
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Same shape as CallForPERSLoadHistory, with the same task, command 12 and option 08; only the
    ''' handler and the result field _STRSLoadHistoryRecords differ.
    ''' </summary>
    Friend Shared Function CallForSTRSLoadHistory(ByRef SearchSocket As TELTANORSocketProxy, parms As String) As String()
        ReDim _STRSLoadHistoryRecords(0)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForSTRSLoadHistory
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True

        Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HR01", "HRXSUB", "GENERAL")
        Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, "12", "08", "00", "N", parms)
        SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _STRSLoadHistoryRecords
    End Function

    Private Shared Sub ProcessCallForSTRSLoadHistory(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ' Matches the same 12/08 reply as the PERS handler, so while both are subscribed each one
        ' takes that reply.
        If MH.strCmd = "12" And MH.strOption = "08" Then
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCallForSTRSLoadHistory
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Dim RecordsRaw = _SCB.Records
            If RecordsRaw(LBound(RecordsRaw)) Is Nothing Then
                _IsProcessing = False
                Exit Sub
            End If
            Dim Records = SplitRecords(RecordsRaw, CInt(MH.strRec_Size), False)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        Dim Recs As Integer = CInt(MH.strRec_Size)
                        ReDim _STRSLoadHistoryRecords(UBound(Records))
                        For i = 0 To UBound(Records)
                            _STRSLoadHistoryRecords(i) = Records(i)
                        Next
                    Case STR_04, "05"

                End Select
                _LastMessageHeader = MH

            Catch ex As Exception
                ReDim _STRSLoadHistoryRecords(0)
            End Try
            _IsProcessing = False
        End If
    End Sub

#Region "GetComments"
    ''' <summary>
    ''' Once _GetCommentTypeResults holds an array, every later call returns it at once without
    ''' contacting the server, whatever DiNo is passed. Only _IsProcessing guards against a pending
    ''' request, and the reply is awaited through that flag alone.
    ''' </summary>
    Public Shared Function GetCommentTypes(ByRef SearchSocket As TELTANORSocketProxy, DiNo As String) As CommentType()
        If _GetCommentTypeResults IsNot Nothing Then
            Return _GetCommentTypeResults
        End If
        If _IsProcessing Then
            Return Nothing
        End If
        Dim payload As String = GetFixedLengthString(DiNo, 3, "0"c, False)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _GetCommentTypeResult = New CommentType
        _GetCommentTypeResultErrorMsg = ""

        Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' The command code is the constant STR_03 itself; the handler matches the same constant
        ' with option 06.
        Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, STR_03, "06", "00", "N", payload)

        SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _GetCommentTypeResults
    End Function
    Private Shared Sub ProcessGetCommentTypes(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = STR_03 And MH.strOption = "06" Then
            Try
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetCommentTypes
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim RecordsRaw = _SCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        ' Record size 2 is fixed here instead of being read from the header's
                        ' strRec_Size as the other lookups do.
                        Dim Recs = modGlobal.SplitRecords(RecordsRaw, 2)
                        ReDim _GetCommentTypeResults(Recs.Length - 1)

                        For i = 0 To Recs.Length - 1
                            _GetCommentTypeResult = New CommentType
                            _GetCommentTypeResult = _GetCommentTypeResult.FromString(Recs(i))
                            _GetCommentTypeResults(i) = _GetCommentTypeResult
                        Next

                    Case STR_04
                        ' The cache is left unchanged here; the request was only sent while it was
                        ' Nothing, so the caller gets Nothing and the next call asks the server
                        ' again.
                        _GetCommentTypeResultErrorMsg = Trim(strInfo)
                End Select

            Catch ex As Exception
                ' Clearing the cache on failure means a partly filled array is never kept, and the
                ' next call repeats the request.
                _GetCommentTypeResults = Nothing
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
#End Region

#Region "GetRetACs"
    Public Shared Function GetRetACs(ByRef SearchSocket As TELTANORSocketProxy, parms As String) As RetAC()
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If

        Dim payload As String = GetFixedLengthString(parms, 10, " "c, True)

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = False
        _IsSearching = True

        ' Starting from an empty array rather than ReDim to 0 means a STR_04 reply yields zero
        ' elements, not one Nothing entry; Nothing is returned only when the call is refused
        ' because a request is pending.
        _GetRetACResults = New RetAC() {}
        _GetRetACResult = New RetAC
        _GetRetACResultErrorMsg = ""

        Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, STR_03, "07", "00", "N", payload)

        SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

        While _IsSearching
            System.Windows.Forms.Application.DoEvents()
        End While
        While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        End While

        Return _GetRetACResults
    End Function
    Private Shared Sub ProcessGetRetAC(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        If MH.strCmd = STR_03 And MH.strOption = "07" Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetAC
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim RecordsRaw = _SCB.Records

                Select Case MH.strStatus
                    Case STR_03
                        Dim Recs = modGlobal.SplitRecords(RecordsRaw, CInt(MH.strRec_Size))
                        ReDim _GetRetACResults(Recs.Length - 1)

                        For i = 0 To Recs.Length - 1
                            _GetRetACResult = New RetAC
                            _GetRetACResult = _GetRetACResult.FromString(Recs(i))
                            _GetRetACResults(i) = _GetRetACResult
                        Next

                    Case STR_04
                        _GetRetACResultErrorMsg = Trim(strInfo)
                End Select

            Catch ex As Exception
                ' A failure after the ReDim leaves the entries parsed so far and Nothing in the
                ' rest.
                _GetRetACResultErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
#End Region

#Region "GetRCAControl"
    ''' <summary>
    ''' Returns one RCAControl for command STR_03 option 12 with sub-code 01. The whole exchange
    ''' sits in Try, so an exception while sending or waiting resets both flags. The caller then
    ''' gets whatever _GetRCAControlResult holds rather than the exception.
    ''' </summary>
    Public Shared Function GetRCAControl(ByRef SearchSocket As TELTANORSocketProxy, parms As RCAControlSearchParms) As RCAControl
        If _IsProcessing Or _IsSearching Then
            Return Nothing
        End If
        Try
            Dim payload As String = parms.AsString

            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRCAControl
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRCAControl
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            ' The default result takes the data type of the shared _MySocketProxy, not of
            ' SearchSocket; the caller gets it back when the reply has no records or a STR_04
            ' status.
            _GetRCAControlResult = New RCAControl(_MySocketProxy.ServerDataType)
            _GetRCAControlResultErrorMsg = ""

            Dim _ServerTaskInfo As New TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Dim SendCmd As New TELTANORDataStructures.ServerCommandInfo(_ServerTaskInfo, STR_03, "12", "01", "N", payload)

            SearchSocket.SendCommand(_ServerTaskInfo, SendCmd)

            While _IsSearching
                System.Windows.Forms.Application.DoEvents()
            End While
            While _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            End While

        Catch ex As Exception
            _IsSearching = False
            _IsProcessing = False
        End Try

        Return _GetRCAControlResult

    End Function
    Private Shared Sub ProcessGetRCAControl(ByVal sender As System.Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ' Matches application, module, task, command and option joined by dots, e.g.
        ' HRE.HRCART.GENERAL.STR_03.12 with the constant's value in place. Header fields are
        ' trimmed so padded names still match, and the 01 sub-code sent with the request is not
        ' compared.
        Dim sTaskInfo As String = "HRE" & "." &
                                  "HRCART" & "." &
                                  "GENERAL" & "." &
                                  STR_03 & "." & "12"
        Dim mhTaskInfo As String = MH.strTask_App.Trim & "." &
                                   MH.strTask_Module.Trim & "." &
                                   MH.strTask_Task.Trim & "." &
                                   MH.strCmd & "." & MH.strOption
        If mhTaskInfo = sTaskInfo Then
            Try
                _IsProcessing = True
                _IsSearching = False
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRCAControl
                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

                Dim RecordsRaw = _SCB.Records
                ' Exit Sub inside Try still runs Finally, so _IsProcessing is cleared and the
                ' caller returns the default RCAControl built before sending.
                If RecordsRaw(0) Is Nothing Then Exit Sub

                Select Case MH.strStatus
                    Case STR_03
                        Dim recordsize As Integer = CInt(MH.strRec_Size)
                        Dim records() As String = modGlobal.SplitRecords(RecordsRaw, recordsize)
                        _GetRCAControlResult = New RCAControl(_MySocketProxy.ServerDataType)
                        ' Only the first split record is parsed; any further records in the reply
                        ' are ignored.
                        _GetRCAControlResult = _GetRCAControlResult.FromString(records(0))

                    Case STR_04
                        ' strInfo is stored untrimmed here, unlike the other lookups.
                        _GetRCAControlResultErrorMsg = strInfo
                End Select

            Catch ex As Exception
                _GetRCAControlResultErrorMsg = ex.Message
            Finally
                _IsProcessing = False
            End Try
        End If
    End Sub
#End Region

End Class

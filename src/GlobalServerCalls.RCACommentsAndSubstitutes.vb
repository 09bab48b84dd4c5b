' Sends requests to a remote server over a socket proxy and blocks until the reply arrives. Each
' operation covers RCA control, RCA comments, retirement substitutes, M_RCA_PSEUDOCODE searches or
' stat-ded profile searches. Each public function fills a shared callback object, attaches its own
' reply handler and sends a task/command pair. It then pumps the message loop until that handler
' has cleared the shared _IsSearching and _IsProcessing flags. Because every operation shares
' those two flags and the _SCB callback, only one request can be in flight at a time. Each handler
' writes into class-level result and message fields, which the caller then returns.
Imports System.Runtime.CompilerServices
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase

Partial Public NotInheritable Class GlobalServerCalls

#Region "Declarations"

    ' RCACONTROL

    ' RCAComments

    ' M_RCA_PSEUDOCODE

    ' STAT DED PROFILE

#End Region

#Region "RCAControl"

    ''' <summary>
    ''' Updates RCAControl
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server</param>
    ''' <param name="parms">Values for update parameters</param>
    ''' <returns>Boolean value indicating success or failure</returns>
    Public Shared Function UpdateRCAControl(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As RCAControl) As Boolean
        ' Any request already waiting or being parsed makes this call return False at once,
        ' without sending anything or touching the result fields.
        If _IsProcessing Or _IsSearching Then Return False
        Try
            ' The RCAControl object serialises itself into the value string that travels as the
            ' command payload.
            Dim theVals As String = parms.AsString
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            ' Clearing the cached records keeps rows from an earlier reply out of this request's
            ' result.
            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            ' Removing before adding keeps the handler attached at most once, so a single reply
            ' cannot run it twice; removing a handler that is not attached does nothing.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRCAControl
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRCAControl
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' The flags are raised before SendCommand, so a reply handled during the send cannot
            ' have its cleared _IsSearching overwritten afterwards.
            _IsProcessing = False
            _IsSearching = True

            ' Starting from False means a reply with any status other than success leaves the
            ' function returning False.
            _UpdateRCAControlResult = False
            _UpdateRCAControlResultErrorMsg = ""
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, STR_04, "07", "00", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            ' DoEvents lets the reply event run on this thread. The first loop ends when the
            ' handler accepts a reply, and the second ends when it finishes parsing. If no
            ' matching reply ever clears the flags, the loops keep spinning.
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            ' Clearing both flags here keeps the busy guard from blocking every later request
            ' after a failed send.
            _UpdateRCAControlResultErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' The value comes from the shared field that ProcessUpdateRCAControl set while the loops
        ' were waiting.
        Return _UpdateRCAControlResult
    End Function

    ''' <summary>
    ''' Event raised when processing of Update RCAControl is complete.
    ''' </summary>
    Private Shared Sub ProcessUpdateRCAControl(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Replies for other requests on the same callback are ignored here, and this handler stays
        ' attached until a header joins to exactly this string.
        Dim confirmSearch As String = "HRE.HRCART.GENERAL.04.07"
        If (MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) <> confirmSearch Then Exit Sub
        Try
            ' _IsProcessing is set before _IsSearching is cleared, so there is no moment when both
            ' are False while the reply is still being handled.
            _IsProcessing = True
            _IsSearching = False

            ' Detaching on the first matching reply stops later replies from reaching this
            ' handler.
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRCAControl
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' A status of STR_03 marks success. STR_04 keeps the server text as the error message,
            ' and any other status leaves the result False with an empty message.
            Select Case MH.strStatus
                Case STR_03
                    _UpdateRCAControlResult = True
                Case STR_04
                    _UpdateRCAControlResultErrorMsg = strInfo
            End Select
        Catch ex As Exception

        Finally
            ' The empty Catch swallows errors, but this still runs, so the caller's second wait
            ' loop always ends.
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "RCAComments"


    ''' <summary>
    ''' Get RCAComments
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server </param>
    ''' <param name="DiNo">District number</param>
    ''' <param name="SSN">Social security number</param>
    ''' <param name="Code">Comment code</param>
    ''' <returns>Object of type RCAComments </returns>
    Public Shared Function GetRCAComments(ByRef SearchSocket As TELTANORSocketProxy, ByVal DiNo As String, ByVal SSN As String, ByVal Code As String) As RCAComments
        ' When busy, this returns Nothing rather than an empty RCAComments.
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim theVals As String

            ' The search key joins three fixed-length pieces of widths 3, 9 and 2. The district
            ' number uses '0' as its fill character and the other two use a space.
            theVals = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(DiNo, 3, "0"c, False) &
                TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(SSN, 9, " "c, True) &
                TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Code, 2, " "c, True)

            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRCAComments
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRCAComments
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            ' The fresh empty object is what the caller gets back if the reply status is neither
            ' STR_03 nor STR_04.
            _GetRCACommentsResult = New RCAComments
            _GetRCACommentsResultErrorMsg = ""
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            ' The handler only accepts replies whose header joins to "HRE.HRCART.GENERAL.03.14".
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, STR_03, "14", "01", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            _GetRCACommentsResultErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' Returns the object parsed by ProcessGetRCAComments, Nothing after a STR_04 refusal, or
        ' the empty object otherwise.
        Return _GetRCACommentsResult
    End Function

    Private Shared Sub ProcessGetRCAComments(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim confirmSearch As String = "HRE.HRCART.GENERAL.03.14"
        If (MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) <> confirmSearch Then Exit Sub
        Try
            _IsProcessing = True
            _IsSearching = False

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRCAComments
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            ' The records cached under CACHE_RECORDS since ResetRecords are read here; only the
            ' first is used.
            Dim theRecs() As String = _SCB.Records

            Select Case MH.strStatus
                Case STR_03
                    _GetRCACommentsResult = New RCAComments
                    ' If theRecs(0) cannot be parsed, the exception is swallowed and the empty
                    ' object created just before is kept.
                    _GetRCACommentsResult = _GetRCACommentsResult.FromString(theRecs(0))

                Case STR_04
                    _GetRCACommentsResultErrorMsg = strInfo
                    ' A refusal yields Nothing, so callers must tell a server error apart from an
                    ' empty record.
                    _GetRCACommentsResult = Nothing
            End Select
        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    '''  Updates RCAComments
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server</param>
    ''' <param name="parms">Paramters </param>
    ''' <returns>Boolean value indicating success or failure</returns>
    Public Shared Function UpdateRCAComments(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As RCAComments) As Boolean
        ' Shares the busy guard with every other request in the class, returning False when
        ' another is running.
        If _IsProcessing Or _IsSearching Then Return False
        Try
            Dim theVals As String = parms.AsString
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRCAComments
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRCAComments
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            _UpdateRCACommentsResult = False
            ' This operation reports errors in _UpdateErrorMsg, not in a field named after
            ' RCAComments.
            _UpdateErrorMsg = ""
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, STR_04, "08", "00", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            _UpdateErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' True only after a reply with status STR_03 reaches ProcessUpdateRCAComments.
        Return _UpdateRCACommentsResult
    End Function

    Private Shared Sub ProcessUpdateRCAComments(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Matches only the reply to the STR_04 command with option "08" sent by UpdateRCAComments.
        Dim confirmSearch As String = "HRE.HRCART.GENERAL.04.08"
        If (MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) <> confirmSearch Then Exit Sub
        Try
            _IsProcessing = True
            _IsSearching = False

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRCAComments
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Select Case MH.strStatus
                Case STR_03
                    _UpdateRCACommentsResult = True

                Case STR_04
                    ' The explicit False also covers a reply that follows an earlier success
                    ' stored in the shared field.
                    _UpdateRCACommentsResult = False
                    _UpdateErrorMsg = strInfo
            End Select
        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "RetirementSubstitues"


    ''' <summary>
    ''' Get RetirementSubstitues
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server </param>
    ''' <param name="parms">Values for search parameters</param>
    ''' <returns>Object of type RetirementSubstitues </returns>
    Public Shared Function GetRetirementSubstitues(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As GetRetirementSubstituesParms) As RetirementSubstitues
        ' Returns Nothing when another request holds the shared flags.
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            ' The search parameters object supplies the whole payload string.
            Dim theVals As String = parms.AsString

            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementSubstitues
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementSubstitues
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            ' Unlike the RCAComments lookup, a refusal leaves this empty object in place, so
            ' callers get an empty RetirementSubstitues rather than Nothing.
            _GetRetirementSubstituesResult = New RetirementSubstitues
            _GetRetirementSubstituesResultErrorMsg = ""
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, STR_03, "15", "01", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            _GetRetirementSubstituesResultErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' On a STR_04 reply the message field holds the server text while the returned object is
        ' the empty one created above.
        Return _GetRetirementSubstituesResult
    End Function

    Private Shared Sub ProcessGetRetirementSubstitues(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim confirmSearch As String = "HRE.HRCART.GENERAL.03.15"
        ' Only replies whose header joins to "HRE.HRCART.GENERAL.03.15" are handled; others leave
        ' the wait loop running.
        If (MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) <> confirmSearch Then Exit Sub
        Try
            _IsProcessing = True
            _IsSearching = False

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetRetirementSubstitues
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim theRecs() As String = _SCB.Records

            Select Case MH.strStatus
                Case STR_03
                    _GetRetirementSubstituesResult = New RetirementSubstitues
                    ' Only the first cached record is parsed into the result.
                    _GetRetirementSubstituesResult = _GetRetirementSubstituesResult.FromString(theRecs(0))

                Case STR_04
                    _GetRetirementSubstituesResultErrorMsg = strInfo
            End Select
        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    '''  Updates RetirementSubstitues
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server</param>
    ''' <param name="parms">Paramters </param>
    ''' <returns>Boolean value indicating success or failure</returns>
    Public Shared Function UpdateRetirementSubstitues(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As UpdateRetirementSubstituesParms) As Boolean
        ' Returns False immediately when the shared flags show a request in progress.
        If _IsProcessing Or _IsSearching Then Return False
        Try
            Dim theVals As String = parms.AsString
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRetirementSubstitues
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRetirementSubstitues
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            ' The result starts at False, so a timeout-free reply with an unknown status still
            ' reports failure.
            _UpdateRetirementSubstituesResult = False
            _UpdateRetirementSubstituesResultErrorMsg = ""
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, STR_04, "09", "00", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            _UpdateRetirementSubstituesResultErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' True only when ProcessUpdateRetirementSubstitues saw status STR_03.
        Return _UpdateRetirementSubstituesResult
    End Function

    Private Shared Sub ProcessUpdateRetirementSubstitues(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim confirmSearch As String = "HRE.HRCART.GENERAL.04.09"
        If (MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) <> confirmSearch Then Exit Sub
        Try
            _IsProcessing = True
            _IsSearching = False

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRetirementSubstitues
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim theRecs() As String = _SCB.Records

            Select Case MH.strStatus
                Case STR_03
                    _UpdateRetirementSubstituesResult = True

                Case STR_04
                    _UpdateRetirementSubstituesResult = False
                    ' The server message is trimmed before being stored, unlike the other
                    ' handlers, which keep strInfo as sent.
                    _UpdateRetirementSubstituesResultErrorMsg = Trim(strInfo)
            End Select
        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "M_RCA_PSEUDOCODE"

    ''' <summary>
    ''' Search function to get M_RCA_PSEUDOCODEs
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server </param>
    ''' <param name="parms">Values for search parameters</param>
    ''' <returns>Array of objects of type M_RCA_PSEUDOCODE </returns>
    Public Shared Function GetM_RCA_PSEUDOCODEs(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As M_RCA_PSEUDOCODESearchParms) As M_RCA_PSEUDOCODE()
        ' A busy guard hit returns Nothing, distinct from the one-element array returned when the
        ' search finds nothing.
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim theVals As String = parms.AsString

            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_RCA_PSEUDOCODEs
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_RCA_PSEUDOCODEs
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            ' The results array is reset to one Nothing element before sending, so a reply that
            ' adds no rows returns an array of length 1, not an empty one.
            ReDim _GetM_RCA_PSEUDOCODEResults(0)
            _GetM_RCA_PSEUDOCODEResult = New M_RCA_PSEUDOCODE
            _GetM_RCA_PSEUDOCODEResultErrorMsg = ""
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, STR_03, "13", "01", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            _GetM_RCA_PSEUDOCODEResultErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' Returns the array ProcessGetM_RCA_PSEUDOCODEs built, or the one-element placeholder when
        ' no rows were parsed or an error occurred.
        Return _GetM_RCA_PSEUDOCODEResults
    End Function

    Private Shared Sub ProcessGetM_RCA_PSEUDOCODEs(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim confirmSearch As String = "HRE.HRCART.GENERAL.03.13"
        ' Only the reply joining to "HRE.HRCART.GENERAL.03.13" is handled; other replies pass
        ' through untouched.
        If (MH.strTask_App.Trim & "." & MH.strTask_Module.Trim & "." & MH.strTask_Task.Trim & "." & MH.strCmd & "." & MH.strOption) <> confirmSearch Then Exit Sub
        Try
            _IsProcessing = True
            _IsSearching = False

            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetM_RCA_PSEUDOCODEs
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            Dim theRecs() As String = _SCB.Records

            ' A data reply with no first record leaves the one-element array; a refusal ("04")
            ' goes on to keep its message. Finally still clears _IsProcessing.
            If theRecs(0) Is Nothing AndAlso MH.strStatus = STR_03 Then Exit Sub

            Select Case MH.strStatus
                Case STR_03
                    ' The cached records are split using the record size carried in the reply
                    ' header, so each entry of uRecs holds one M_RCA_PSEUDOCODE row.
                    Dim uRecs() As String = SplitRecords(theRecs, CInt(MH.strRec_Size))
                    ' The upper bound is one less than the count; for example, 5 split rows give
                    ' indices 0 to 4 and replace the placeholder.
                    ReDim _GetM_RCA_PSEUDOCODEResults(uRecs.Length - 1)
                    For i = 0 To uRecs.Length - 1
                        _GetM_RCA_PSEUDOCODEResult = New M_RCA_PSEUDOCODE
                        ' Each row is parsed with the proxy's ServerDataType.
                        ' _GetM_RCA_PSEUDOCODEResult ends holding the last row parsed.
                        _GetM_RCA_PSEUDOCODEResult = _GetM_RCA_PSEUDOCODEResult.FromString(uRecs(i), _MySocketProxy.ServerDataType)
                        _GetM_RCA_PSEUDOCODEResults(i) = _GetM_RCA_PSEUDOCODEResult
                    Next

                Case STR_04
                    _GetM_RCA_PSEUDOCODEResultErrorMsg = strInfo
            End Select
        Catch ex As Exception

        Finally
            _IsProcessing = False
        End Try
    End Sub

#End Region

#Region "StatDedProfile"

    ''' <summary>
    ''' Search function to get STAT DED PROFILE
    ''' </summary>
    ''' <param name="SearchSocket">Socket connection to server </param>
    ''' <param name="parms">Values for search parameters</param>
    ''' <returns>Array of objects of type StatDedProfile </returns>
    Public Shared Function GetStatDedProfiles(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As StatDedProfileSearchParms, ByVal serverDataType As String) As StatDedProfile()
        ' Returns Nothing while any other request holds the shared flags.
        If _IsProcessing Or _IsSearching Then Return Nothing
        Try
            Dim theVals As String = parms.AsString
            ' The data type is kept in a shared field so it outlives this call's locals and is
            ' available while the reply is handled.
            _GetStatDedProfileResultServerDataType = serverDataType
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

            _SCB.ResetRecords()
            _SCB.SuppressStatus = True
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStatDedProfiles
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetStatDedProfiles
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

            _IsProcessing = False
            _IsSearching = True

            ReDim _GetStatDedProfileResults(0)
            ' The placeholder profile is built with the same data type the caller passed in.
            _GetStatDedProfileResult = New StatDedProfile(serverDataType)
            _GetStatDedProfileResultErrorMsg = ""
            ' This request goes to the HRPPMN module with literal command "12" and option "14",
            ' unlike the HRCART requests above. The reply is handled by ProcessGetStatDedProfiles.
            Dim TaskInfo As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            Dim CmdInfo As New ServerCommandInfo(TaskInfo, "12", "14", "00", "N", theVals)
            SearchSocket.SendCommand(TaskInfo, CmdInfo)
            While _IsSearching
                Application.DoEvents()
            End While
            While _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            _GetStatDedProfileResultErrorMsg = ex.Message
            _IsSearching = False
            _IsProcessing = False
        End Try
        ' Returns the shared results array, which keeps its one-element placeholder unless the
        ' reply handler replaced it.
        Return _GetStatDedProfileResults
    End Function

#End Region


End Class

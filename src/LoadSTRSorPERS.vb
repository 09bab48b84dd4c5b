' Runs a STRS or PERS load against the server in request steps that SubmitJob chains. First comes
' a file check (07/02), then a check for files already logged (07/04) followed by a verify dialog.
' Then the job is submitted (02/01) and, after a successful submit, the job is logged (07/03).
' Each step attaches its reply handler, HandleTimeout and HandleError to _SCB, sends one command
' through the socket proxy, and spins on Application.DoEvents until the reply handler, a timeout
' or an error clears that step's busy flag. Results come back through shared fields: the _FilesOK,
' _CheckLogReplied, _SubmitOK and _LoggingOK flags, the logged-file list, and
' _CheckPayrollFileParms, whose slots the check reply overwrites and the verify step blanks.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.ServerApp
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases
Imports System.Text


Partial Public Class LoadSTRSorPERS

    ''' <summary>
    ''' Raised after the submit reply or the logged-files reply has been handled, including the case
    ''' where the submit returned no record.
    ''' </summary>
    Public Event NotifySubmitDone()
    Public Event RemoveFileFromList(ByVal FileID As String)

    ''' <summary>
    ''' Set by ProcessCheck; SubmitJob clears it again whenever it stops before submitting.
    ''' </summary>
    Private _FilesOK As Boolean = False
    Private _LoggingOK As Boolean = False
    Private _IsLogging As Boolean = False
    Private _LoggingErrorInfo As String = ""
    Private _IsCheckingLog As Boolean = False
    Private _CheckLogFilesFound As Boolean = False
    ''' <summary>
    ''' _CheckLogFilesFound is True only for a 03 logged-files reply, while _CheckLogReplied is True
    ''' for 03 or 04. This lets SubmitJob tell "nothing logged" apart from no reply at all.
    ''' </summary>
    Private _CheckLogReplied As Boolean = False
    Private _SubmitOK As Boolean = False

    Private WithEvents _frmPERSorSTRSLoadVerifyFiles As frmPERSorSTRSLoadVerifyFiles

    ''' <summary>
    ''' Cancelling sets nothing, so SubmitJob goes on with whatever OKtoLoad values the logged
    ''' entries hold when the dialog closes.
    ''' </summary>
    Private Sub _frmPERSorSTRSLoadVerifyFiles__Cancelled() Handles _frmPERSorSTRSLoadVerifyFiles._Cancelled

    End Sub

    ''' <summary>
    ''' Copies only refusals: an entry returned with OKtoLoad False marks the same index in
    ''' _CheckLogFilesLogged False. The two arrays must therefore line up by position, and the
    ''' returned one must not be longer. Entries with empty names are skipped.
    ''' </summary>
    Private Sub _frmPERSorSTRSLoadVerifyFiles__ResultsReturned(ByVal LoggedFiles() As LoadSTRSorPERS.LoggedFiles) Handles _frmPERSorSTRSLoadVerifyFiles._ResultsReturned
        For I As Integer = 0 To LoggedFiles.Length - 1
            If LoggedFiles(I).Filename <> "" Then
                If Not LoggedFiles(I).OKtoLoad Then
                    _CheckLogFilesLogged(I).OKtoLoad = LoggedFiles(I).OKtoLoad
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns a copy of the structure. Its FileList array is shared, so slot changes made through
    ''' the copy reach the stored parameters, but assigning other properties on the copy does not.
    ''' </summary>
    Public Property FileParms() As SubmitParms
        Get
            Return _CheckPayrollFileParms
        End Get
        Set
            _CheckPayrollFileParms = Value
        End Set
    End Property
    Protected Friend ReadOnly Property FilesOK() As Boolean
        Get
            Return _FilesOK
        End Get
    End Property
    Protected Friend ReadOnly Property LoggingOK() As Boolean
        Get
            Return _LoggingOK
        End Get
    End Property
    Protected Friend ReadOnly Property LoggingErrorInfo() As String
        Get
            Return _LoggingErrorInfo
        End Get
    End Property

    ''' <summary>
    ''' One entry per record of the last 07/04 reply; CheckLoggedFiles resets it to a single default
    ''' entry before each request.
    ''' </summary>
    Private _CheckLogFilesLogged() As LoggedFiles
    Private _CheckPayrollFileParms As SubmitParms
    Private _LoadSTRSorPERSData As M_TRANS_CTL
    Private _IsChecking, _IsSubmitting As Boolean
    Protected Friend Sub SubmitJob(ByRef GetSocket As TELTANORSocketProxy)

        ' Cleared first, so a timeout, an error or a non-03 check reply leaves the job
        ' unsubmitted.
        _FilesOK = False
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        ' Handlers are removed before being added so a repeated call does not attach them twice;
        ' RemoveHandler on a handler that is not attached does nothing.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        'set our app running flag
        _IsChecking = True
        With GetSocket
            'set application id
            .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            'send command
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "07", "02", "00", "N", _CheckPayrollFileParms.FileInfo))
        End With
        ' DoEvents keeps the message loop running so the socket callbacks can fire. The loop ends
        ' only when ProcessCheck, HandleTimeout or HandleError clears _IsChecking.
        While _IsChecking
            Application.DoEvents()
        End While

        If _FilesOK Then
            Dim MyLogCheck As String = _CheckPayrollFileParms.LogInfo
            'if success, then we have a OK to load string
            If CheckLoggedFiles(GetSocket) Then
                ' Reached only after a 03 logged-files reply, so the dialog shows the records that
                ' reply returned.
                _frmPERSorSTRSLoadVerifyFiles = New frmPERSorSTRSLoadVerifyFiles(_CheckLogFilesLogged)
                _frmPERSorSTRSLoadVerifyFiles.ShowDialog()

                ' Each refused logged file blanks the first slot with the same name, compared
                ' without any PA prefix, so logged PA123456 matches slot 123456. Blanked slots
                ' drop out of FileCount, SubmitInfo and LogInfo.
                For I As Integer = 0 To _CheckLogFilesLogged.Length - 1
                    If _CheckLogFilesLogged(I).Filename <> "" Then
                        If _CheckLogFilesLogged(I).OKtoLoad = False Then
                            For J As Integer = 0 To _CheckPayrollFileParms.FileList.Length - 1
                                If StripPA(Trim(_CheckLogFilesLogged(I).Filename)) = StripPA(Trim(_CheckPayrollFileParms.FileList(J).FileName)) Then
                                    _CheckPayrollFileParms.FileList(J).FileName = ""
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Next

                ' If every file was refused there is nothing left to submit.
                If _CheckPayrollFileParms.FileCount = 0 Then
                    _FilesOK = False
                    Exit Sub
                End If
            End If

            ' Without a 03 or 04 reply to the logged-files check, nothing is submitted.
            If Not _CheckLogReplied Then
                _FilesOK = False
                Exit Sub
            End If

            ' A header that cannot be built (for example an unset stream file) is not sent.
            Dim SubmitHeader As String
            Try
                ' The header is built before the submit handlers are attached, so a failure here
                ' leaves no handlers registered for this step.
                SubmitHeader = _CheckPayrollFileParms.SubmitInfo
            Catch ex As Exception
                _FilesOK = False
                Exit Sub
            End Try

            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _SCB.ResetRecords()
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            'set our app running flag
            _IsSubmitting = True
            _SubmitOK = False
            __LastJobTime = Now
            With GetSocket
                'set application id
                .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
                'send command
                .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "02", "01", "00", "N", SubmitHeader))
            End With
            While _IsSubmitting
                Application.DoEvents()
            End While
            CheckJobComplete()

            ' The job is logged only after a 03 submit reply; the outcome is left in LoggingOK and
            ' LoggingErrorInfo.
            If _SubmitOK Then LogJob(GetSocket)
        End If

    End Sub

    ''' <summary>
    ''' Sends LogInfo under 07/03 and waits for ProcessLogJob. It returns True only for a 03 reply,
    ''' and a 04 reply's text is kept in LoggingErrorInfo.
    ''' </summary>
    Protected Friend Function LogJob(ByRef GetSocket As TELTANORSocketProxy) As Boolean

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        'set our app running flag
        _IsLogging = True
        ' Reset before sending, so a timeout or error returns False with no stale message from an
        ' earlier call.
        _LoggingOK = False
        _LoggingErrorInfo = ""

        With GetSocket
            'set application id
            .TaskInfo = New ServerTaskInfo("HR01", "HRCART", "GENERAL")
            'send command
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "07", "03", "00", "N", _CheckPayrollFileParms.LogInfo))
        End With
        'wait for response
        While _IsLogging
            Application.DoEvents()
        End While

        Return _LoggingOK
    End Function

    ''' <summary>
    ''' Sends the same LogInfo payload under 07/04 and returns True only when the server answers 03
    ''' with logged records.
    ''' </summary>
    Protected Friend Function CheckLoggedFiles(ByRef GetSocket As TELTANORSocketProxy) As Boolean

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        'set our app running flag
        _IsCheckingLog = True
        _CheckLogFilesFound = False
        _CheckLogReplied = False
        ' Starts from one default entry, so after a 04 reply, a timeout or an error the list holds
        ' no file names from the server.
        ReDim _CheckLogFilesLogged(0)
        With GetSocket
            'set application id
            .TaskInfo = New ServerTaskInfo("HR01", "HRCART", "GENERAL")
            'send command
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "07", "04", "00", "N", _CheckPayrollFileParms.LogInfo))
        End With
        'wait for response
        While _IsCheckingLog
            Application.DoEvents()
        End While
        Return _CheckLogFilesFound

    End Function

    Protected Friend Sub ProcessCheck(ByVal sender As Object, _
        ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, _
        ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        ' Replies for other commands are ignored; the handlers are detached once the 07/02 reply
        ' arrives.
        If MH.strCmd = "07" AndAlso MH.strOption = "02" Then
            ' Done remove the handler
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            Dim strRecord As String() = _SCB.Records
            ' An empty first record ends the wait with _FilesOK still False, as does any status
            ' other than 03.
            If strRecord(LBound(strRecord)) Is Nothing Then
                ' Not Found
                CloseProgress()
                _IsChecking = False
                Exit Sub
            End If

            If MH.strStatus = "03" Then
                'We have a Record
                Dim AllChecked As Boolean = False
                _FilesOK = True
                Dim rSize As Integer = 11
                For I As Integer = 0 To 49
                    ' The reply mirrors FileInfo: 2 count characters, then 11-character entries of
                    ' a 10-character name and a 1-character flag. Slot 1 therefore starts at Pt =
                    ' 13 with its flag at 23. The Pt + 10 < length test makes sure the flag
                    ' character exists before it is read.
                    Dim Pt As Integer = I * rSize + 2
                    If Pt + 10 < strRecord(0).Length Then
                        ' The server's name, spaces included, replaces the slot's name for every
                        ' entry present, blank ones too, so the later steps use the names as
                        ' returned.
                        _CheckPayrollFileParms.FileName(I) = strRecord(0).ToString.Substring(Pt, 10)
                        If RTrim(strRecord(0).ToString.Substring(Pt, 10)).Length > 0 Then
                            ' _FilesOK survives only if every named entry is flagged Y: flags Y,Y
                            ' keep it True, while Y,N make it False.
                            If strRecord(0).ToString.Substring(Pt + 10, 1) = "Y" Then
                                AllChecked = True
                            Else
                                _FilesOK = False
                            End If
                        End If
                    End If
                Next
                'optional can check that verifies that there must be at least one file checked OK 
                If Not AllChecked Then
                    _FilesOK = False
                End If
            End If
            _IsChecking = False
        End If

    End Sub

    Protected Friend Sub ProcessSubmit(ByVal sender As Object, _
        ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, _
        ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "02" AndAlso MH.strOption = "01" Then
            ' Done remove the handler
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            Dim strRecord As String() = _SCB.Records
            If strRecord(LBound(strRecord)) Is Nothing Then
                ' Not Found
                MsgBox("Error launching job")
                CloseProgress()
                _IsSubmitting = False
                RaiseEvent NotifySubmitDone()
                Exit Sub
            End If
            ' The record width from the header splits the cached text into the lines shown in the
            ' job script.
            Dim L As Integer = MH.strRec_Size
            Dim Records() As String = SplitRecords(strRecord, L)
            If Records Is Nothing Then Records = New String() {}
            Dim MPE = __MPE

            ' Any status other than 03 shows the error box and leaves _SubmitOK False, so
            ' SubmitJob skips logging.
            If MH.strStatus <> "03" Then
                MsgBox("Error launching job")
            Else
                __LastJobNumber = Trim(strInfo)
                ' Keeps the part of the stream file before the first .! marker, so LOAD.!A gives
                ' LOAD; a name without the marker is kept whole.
                __LastStreamFile = Split(_CheckPayrollFileParms.StreamFile, ".!")(0)
                booServerResponse = True
                MsgBox("Job Number:" & strInfo)
                _SubmitOK = True
                JobScriptForm.RichText = ""
                ' The capacity allows each record its width plus two characters for the line break
                ' that AppendLine adds.
                Dim b As New StringBuilder(((L + 2) * Records.Length))
                For I As Integer = 0 To UBound(Records)
                    b.AppendLine(Records(I))
                Next
                JobScriptForm.RichText = b.ToString
            End If
            _IsSubmitting = False
            RaiseEvent NotifySubmitDone()
        End If

    End Sub

    Protected Friend Sub ProcessCheckLoggedFiles(ByVal sender As Object, _
    ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
    ByVal strInfo As String, _
    ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "07" AndAlso MH.strOption = "04" Then
            ' Done remove the handler
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            Dim strRecord As String() = _SCB.Records
            ' Unlike the other handlers, an empty first record does not stop here; the status test
            ' below still decides the outcome.
            If strRecord(LBound(strRecord)) Is Nothing Then
                ' Not Found
                CloseProgress()
            End If
            Dim L As Integer = MH.strRec_Size
            If MH.strStatus = "03" Then
                Dim Records() As String = SplitRecords(strRecord, L)
                If Records Is Nothing Then Records = New String() {}
                _CheckLogFilesFound = True
                _CheckLogReplied = True
                ' One LoggedFiles per split record, each parsed from its fixed columns by
                ' FromString.
                ReDim _CheckLogFilesLogged(UBound(Records))
                Dim LF As LoggedFiles
                For I As Integer = 0 To UBound(Records)
                    _CheckLogFilesLogged(I) = LF.FromString(Records(I))
                Next
            ElseIf MH.strStatus = "04" Then
                ' A 04 reply means the server answered with no logged files. CheckLoggedFiles then
                ' returns False, but SubmitJob still goes on because _CheckLogReplied is set.
                _CheckLogFilesFound = False
                _CheckLogReplied = True
            End If
            _IsCheckingLog = False
            RaiseEvent NotifySubmitDone()
        End If

    End Sub

    Protected Friend Sub ProcessLogJob(ByVal sender As Object, _
        ByRef MH As TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, _
        ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "07" AndAlso MH.strOption = "03" Then
            ' Done remove the handler
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError

            ' Only 03 marks success; 04 carries the server's error text in strInfo, and any other
            ' status leaves both results at their reset values.
            If MH.strStatus = "03" Then
                'We have a Record
                _LoggingOK = True
            ElseIf MH.strStatus = "04" Then
                _LoggingErrorInfo = strInfo
            End If

            _IsLogging = False
        End If

    End Sub

    ''' <summary>
    ''' Flattens the cached records into pieces of at most L characters, in order, using 1-based
    ''' Mid. A Nothing input gives a one-element array holding Nothing. Empty strings produce no
    ''' pieces, so if every record is empty the result stays Nothing, which callers replace with an
    ''' empty array.
    ''' </summary>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        Dim C As Integer = 0
        Dim B() As String = Nothing
        If A Is Nothing Then
            ReDim B(0)
        Else
            Dim K As Integer
            For I As Integer = LBound(A) To UBound(A)
                K = 1
                ' The count is rounded up, so a trailing partial piece is kept. For example,
                ' 120/80 = 1.5 gives 2 pieces (80+40), and 200/80 = 2.5 gives 3 pieces
                ' (80+80+40).
                For J As Integer = 0 To CInt(Math.Ceiling(A(I).Length / L)) - 1
                    C += 1
                    ReDim Preserve B(C - 1)
                    Dim G As String = Mid(A(I), K, L)
                    B(C - 1) = Mid(A(I), K, L)
                    K += L
                Next
            Next
        End If
        Return B
    End Function

    ''' <summary>
    ''' Compares upper-cased, so both PA and pa prefixes are removed, and only one prefix goes:
    ''' PAPA12 gives PA12.
    ''' </summary>
    Private Function StripPA(ByVal fname As String) As String
        If fname.ToUpper.StartsWith("PA") Then
            Return fname.Substring(2)
        End If
        Return fname
    End Function
    ''' <summary>
    ''' The pending step is not known here, so all four reply handlers are detached and all four
    ''' busy flags cleared, ending whichever wait loop is running. That step's result flag keeps its
    ''' reset False value, so the caller sees a failure.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            ' Remove the handler
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try
        _IsSubmitting = False
        _IsChecking = False
        _IsCheckingLog = False
        _IsLogging = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' Same cleanup as HandleTimeout, but the status line shows the server's error number and text.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, _
                            ByRef errnum As Integer, _
                            ByVal errdesc As String)
        Try
            ' Remove the handler
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheck
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessCheckLoggedFiles
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLogJob
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSubmitting = False
        _IsChecking = False
        _IsCheckingLog = False
        _IsLogging = False
        'display error
        _mainForm.DisplayStatus("Error " + errnum.ToString + " returned from server: " + errdesc)
    End Sub

End Class

' Builds a fixed-layout request for a report job, sends it to the server and blocks until the
' reply arrives. A caller fills a SubmitParms, assigns it to FileParms and calls SubmitJob.
' SubmitJob hooks the shared EntryPoint._SCB events, sends SubmitInfo, then spins on
' _IsSubmitting. Whichever of ProcessSubmit, HandleTimeout or HandleError runs unhooks the
' handlers and clears that flag. ProcessSubmit also records the job number, shows the returned
' script lines and raises NotifySubmitDone. SubmitJob finally logs the job number, or "error", to
' the job history.
Imports System.Text
Imports TELTANORNetRestClients.ASPClient
Imports TELTANORSystem.Databases.RETSYS

Imports TELTANORNetRestClients
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET
Imports TELTANORSystem.ConstantsAndStructures.WCF_Proxy
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase

Public Class PrelistFinalSTRSorPERS

    ''' <summary>
    ''' Becomes True only when ProcessSubmit sees a status "03" reply. SubmitJob resets it at the
    ''' start of each call.
    ''' </summary>
    Private _OK As Boolean = False
    Private _myFileParms As SubmitParms
    Private _PrelistFinalSTRSorPERSData As M_TRANS_CTL
    Private _IsSubmitting As Boolean = False
    ''' <summary>
    ''' Holds the job number from a successful reply. It stays empty on every failure path, and
    ''' SubmitJob tests that to choose what to log.
    ''' </summary>
    Private _LastJobNumber As String

#Region "Structures and ENUMS"

    Public Enum eRetirementSystem
        STRS = 1
        PERS = 2
    End Enum

    ''' <summary>
    ''' Builds the request body. District, Year, Site and StreamFile must be set before SubmitInfo
    ''' is read, because it calls ToString on their backing fields.
    ''' </summary>
    Public Structure SubmitParms
        Private _InterimFileVersion As String
        Private _GroupID As String
        Dim RetirementType As eRetirementSystem
        ''' <summary>
        ''' The getter trims the stored value and passes it through
        ''' CoreRoutines.GetFixedLengthString with width 2 and space fill, so SubmitInfo always
        ''' receives that formatted form.
        ''' </summary>
        Property GroupID As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_GroupID), 2, " "c, True)
            End Get
            Set(value As String)
                _GroupID = value
            End Set
        End Property

        ''' <summary>
        ''' The value is trimmed and uppercased before it is fixed to width 1.
        ''' </summary>
        Property InterimFileVersion As String
            Get
                Return CoreRoutines.GetFixedLengthString(Trim(_InterimFileVersion).ToUpper, 1, " "c, True)
            End Get
            Set(value As String)
                _InterimFileVersion = value
            End Set
        End Property

        Property District As String
        Property Year As String
        Property Site As String
        Property StreamFile As String
        Property ReportDistrict As String
        Property AllDistFlag As String
        Property ReportPeriodYear As String
        Property ReportPeriodMonth As String
        Property CutoffDate As String


        ''' <summary>
        ''' The request starts with a 41-character header: district padded to 3, year to 4, site to
        ''' 4, and the stream file right-padded to 30. The fields after it depend on the first eight
        ''' characters of StreamFile. A stream name not listed below gets the header only.
        ''' </summary>
        Public ReadOnly Property SubmitInfo As String
            Get
                Dim s As New StringBuilder()

                s.Append(_District.ToString.PadLeft(3, "0"c))
                s.Append(_Year.ToString.PadLeft(4, "0"c))
                s.Append(_Site.ToString.PadLeft(4, "0"c))
                s.Append(_StreamFile.ToString.PadRight(30))


                Select Case Left(_StreamFile, 8)
                    Case "rca310st", "rca320st"
                        ' Right("00" + x, 2) keeps the last two characters with zero fill, so "5"
                        ' becomes "05" and "2024" becomes "24".
                        s.Append(Right("00" + _ReportPeriodYear, 2))
                        s.Append(Right("00" + _ReportPeriodMonth, 2))
                    Case "rca311st", "rca321st"
                        s.Append(Right("00" + _ReportPeriodYear, 2))
                        s.Append(Right("00" + _ReportPeriodMonth, 2))
                        s.Append(Me.InterimFileVersion)

                    Case "rca210st", "rca220st"
                        s.Append(Right("00" + _ReportPeriodYear, 2))
                        s.Append(Right("00" + _ReportPeriodMonth, 2))
                        s.Append(Space(24))
                        ' Any flag other than exactly "Y" sends the chosen report district. "Y"
                        ' sends the last two characters of District instead.
                        If _AllDistFlag <> "Y" Then
                            s.Append(Right("00" + _ReportDistrict, 2))
                        Else
                            s.Append(Right(_District.ToString, 2))
                        End If

                        s.Append(Space(1))
                        s.Append(_AllDistFlag)
                        s.Append(Space(148))
                        s.Append(Space(2) + _CutoffDate)

                    ' This layout matches rca210st/rca220st, with the group code appended after
                    ' the cutoff date.
                    Case "rca222st"
                        s.Append(Right("00" + _ReportPeriodYear, 2))
                        s.Append(Right("00" + _ReportPeriodMonth, 2))
                        s.Append(Space(24))
                        If _AllDistFlag <> "Y" Then
                            s.Append(Right("00" + _ReportDistrict, 2))
                        Else
                            s.Append(Right(_District.ToString, 2))
                        End If

                        s.Append(Space(1))
                        s.Append(_AllDistFlag)
                        s.Append(Space(148))
                        s.Append(Space(2) + _CutoffDate)
                        s.Append(Me.GroupID)

                    Case "rca322st"
                        ' rca322st requires additional prompts and thus, a separate submit section
                        s.Append(Right("00" + _ReportPeriodYear, 2))
                        s.Append(Right("00" + _ReportPeriodMonth, 2))
                        ' The period is followed by 188 blanks of filler and then the
                        ' two-character group code.
                        s.Append(Space(188))
                        s.Append(Me.GroupID)
                End Select

                Return s.ToString()
            End Get
        End Property
        ''' <summary>
        ''' A VB structure cannot declare a parameterless Sub New, so the argument is ignored and
        ''' exists only to select this constructor. A default-initialized SubmitParms has
        ''' RetirementType 0, which is not an enum member.
        ''' </summary>
        Sub New(dummy As String)
            RetirementType = eRetirementSystem.STRS
        End Sub
    End Structure
#End Region
#Region "Util: "
    ''' <summary>
    ''' Wraps an M_TRANS_CTL that is created by its "New" constructor.
    ''' </summary>
    Public Structure PrelistFinalSTRSorPERSData
        Dim PrelistFinalSTRSorPERS As M_TRANS_CTL
        Sub New(dummy As String)
            PrelistFinalSTRSorPERS = New M_TRANS_CTL("New")
        End Sub
    End Structure
#End Region

#Region "Events passed back to calling routine"
    ''' <summary>
    ''' Raised only from ProcessSubmit, as True with "Job Number: n" or False with the server text.
    ''' The timeout and error paths report only through the status bar.
    ''' </summary>
    Public Event NotifySubmitDone(SubmitSucceeded As Boolean, msg As String)
#End Region

    ''' <summary>
    ''' SubmitParms is a structure, so Get returns a copy. A caller must build a whole SubmitParms
    ''' and assign it here, rather than set members through FileParms.
    ''' </summary>
    Public Property FileParms As SubmitParms
        Get
            Return _myFileParms
        End Get
        Set(value As SubmitParms)
            _myFileParms = value
        End Set
    End Property

    Protected Friend ReadOnly Property OK As Boolean
        Get
            Return _OK
        End Get
    End Property

    Protected Friend Sub SubmitJob(ByRef GetSocket As TELTANORSocketProxy)
        ' Clears any reply cached from an earlier call. The handlers are attached before
        ' SendCommand so a fast reply is not missed.
        _OK = False
        Dim StartTime As DateTime = Now
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        _IsSubmitting = True
        _LastJobNumber = ""
        With GetSocket
            .TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
            .SendCommand(New ServerCommandInfo(GetSocket.TaskInfo, "02", "01", "00", "N", _myFileParms.SubmitInfo))
        End With
        ' Pumps Windows messages while waiting. The loop exits only when one of the three handlers
        ' sets _IsSubmitting to False.
        While _IsSubmitting
            Application.DoEvents()
        End While
        If _LastJobNumber <> "" Then
            Try
                ' Logs the part of StreamFile before the first ".!". Exceptions from logging are
                ' swallowed so the submit itself does not fail after the fact.
                EntryPoint.AddToJobHistory(_LastJobNumber, EntryPoint.__LastLinkNodeText, Split(_myFileParms.StreamFile, ".!")(0), StartTime)
            Catch ex As Exception
            End Try
        Else
            Try
                EntryPoint.AddToJobHistory("error", EntryPoint.__LastLinkNodeText, Split(_myFileParms.StreamFile, ".!")(0), StartTime)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Protected Friend Sub ProcessSubmit(sender As Object, ByRef MH As MessageHeaderNET, strInfo As String, ServerReqStatus As ServerRequestStatus)
        ' Unhooks all three handlers first, so a later timeout or error cannot run this instance's
        ' handlers again.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
        RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        Dim Recs() As String = EntryPoint._SCB.Records
        Dim RecSize As Integer
        Dim SplitRecs() As String
        ' An empty first cached record means no data came back. The call fails with the server
        ' text, and _LastJobNumber stays empty.
        If Recs(LBound(Recs)) Is Nothing Then
            TELTANORGlobal.CloseProgress()
            _IsSubmitting = False
            RaiseEvent NotifySubmitDone(False, Trim(strInfo))
        Else
            ' CInt throws if the header's record size is not numeric.
            RecSize = CInt(MH.strRec_Size)
            SplitRecs = SplitRecords(Recs, RecSize)
            If SplitRecs Is Nothing Then SplitRecs = New String() {}
            With modGlobal.__MPE
                ' Only status "03" counts as a launched job. Any other status shows a message box,
                ' leaves _OK False, and lets SubmitJob log "error".
                If MH.strStatus <> "03" Then
                    MsgBox("Error launching job", MsgBoxStyle.OkOnly)
                    RaiseEvent NotifySubmitDone(False, "Error launching job: " + Trim(strInfo))
                Else
                    _LastJobNumber = strInfo.Trim()
                    MsgBox("Job Number: " + _LastJobNumber, MsgBoxStyle.OkOnly)
                    EntryPoint.JobScriptForm.RichText = ""
                    ' The capacity allows one record plus CRLF per line.
                    Dim sb As New StringBuilder((RecSize + 2) * SplitRecs.Length)
                    For i As Integer = 0 To UBound(SplitRecs)
                        sb.AppendLine(SplitRecs(i))
                    Next
                    EntryPoint.JobScriptForm.RichText = sb.ToString()
                    _OK = True
                    RaiseEvent NotifySubmitDone(True, "Job Number: " + _LastJobNumber)
                End If
            End With
            _IsSubmitting = False
        End If
    End Sub

    ''' <summary>
    ''' Cuts each string into pieces of L characters, and the last piece may be shorter. For length
    ''' 250 and L = 100, (250+99)\100 = 3 pieces are made: 1-100, 101-200 and 201-250. An empty
    ''' string adds no piece. If every string is empty the result is Nothing, which ProcessSubmit
    ''' replaces with an empty array.
    ''' </summary>
    Private Function SplitRecords(A() As String, L As Integer) As String()
        Dim Count As Integer = 0
        Dim Result() As String = Nothing
        For n As Integer = LBound(A) To UBound(A)
            Dim Pos As Integer = 1
            For p As Integer = 0 To (A(n).Length + L - 1) \ L - 1
                Count += 1
                ReDim Preserve Result(Count - 1)
                Result(Count - 1) = Mid(A(n), Pos, L)
                Pos += L
            Next
        Next
        Return Result
    End Function

    ''' <summary>
    ''' Leaves OK False and raises no NotifySubmitDone. Clearing the flag releases the wait loop in
    ''' SubmitJob, which then logs "error".
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
        Try
            If _IsSubmitting Then
                RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try
        _IsSubmitting = False
        EntryPoint._mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' The handlers are unhooked just as in HandleTimeout. The server's error number and text are
    ''' shown in the status bar only.
    ''' </summary>
    Private Sub HandleError(sender As Object, ByRef errnum As Integer, errdesc As String)
        Try
            If _IsSubmitting Then
                Try
                    RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSubmit
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSubmitting = False
        EntryPoint._mainForm.DisplayStatus("Error " + errnum.ToString() + " returned from server: " + errdesc)
    End Sub

End Class

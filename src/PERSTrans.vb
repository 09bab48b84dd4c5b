' Wraps one kind of server record in a client that searches, fetches all, adds, updates and
' deletes those records through socket callbacks. Each request method attaches a receive handler
' plus the shared timeout and error handlers to _SCB, sets a busy flag, sends a command string,
' then spins Application.DoEvents until a completion handler clears that flag and then
' _IsProcessing. The completion handler detaches its receive handler, checks or parses the reply,
' clears the status bar and raises a Notify event. The search key and update header are built as
' fixed-width strings by the two parameter structures. Results come back as an array
' (Requested_PERSTrans) or a DataSet (AllRecords). All requests share the flags and _SCB's cached
' records, so only one can be in flight at a time.
Option Explicit On
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Public Class PERSTrans
	'exposed attributes and methods
	Public Structure PERSTransData
		Public PERSTrans As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS
        ''' <summary>
        ''' The argument is ignored. A structure cannot declare a parameterless Sub New, so this
        ''' constructor is how PERSTrans gets created instead of being left at its default.
        ''' </summary>
        Public Sub New(dummy As String)
            PERSTrans = New TELTANORSystem.Databases.RETSYS.D_PERS_TRANS("New")
        End Sub
	End Structure

	''' <summary>
	''' Busy flags for the request in flight. Each request method sets its own flag and waits on it,
	''' the matching completion handler clears it, and HandleTimeout and HandleError clear all of
	''' them. _IsProcessing stays True while a completion handler is still working, so the caller's
	''' second wait loop does not return early.
	''' </summary>
	Private _IsSearching As Boolean = False
	Private _IsUpdating As Boolean = False
	Private _IsAdding As Boolean = False
	Private _IsDeleting As Boolean = False
	Private _IsProcessing As Boolean = False
	''' <summary>
	''' Reset at the start of each Update and read as its return value.
	''' </summary>
	Private _UpdateSucceeded As Boolean = False
	''' <summary>
	''' Builds the fixed-width search key sent by GetPERSTransRecord. Create it with New(...) or set
	''' every property before ToString. On a default instance the year field is Nothing, and its
	''' getter's Length check throws.
	''' </summary>
	Public Structure PERSTransSearchParms
		Implements IComparable(Of PERSTransSearchParms)

        Private _District As String, _PERSTransID As String, _ServicePeriodYearYYYY As String, _ServicePeriodMonthMM As String
        Private _Status As String

		''' <summary>
		''' Sets every field to an empty string so the getters never see Nothing; the argument is
		''' ignored.
		''' </summary>
		Friend Sub New(dummy As String)
			_District = ""
			_PERSTransID = ""

			_ServicePeriodYearYYYY = ""
			_ServicePeriodMonthMM = ""
			_Status = ""
		End Sub

		Friend Property District() As String
			Get
                ' The raw value is stored and formatted on every read, to a fixed length of 3 with
                ' '0' as filler.
                District = CoreRoutines.GetFixedLengthString(_District, 3, "0"c)
			End Get
			Set(Value As String)
				_District = Value
			End Set
		End Property

		Friend Property PERSTransID() As String
			Get
                PERSTransID = CoreRoutines.GetFixedLengthString(_PERSTransID, 9, "0"c)
			End Get
			Set(Value As String)
				_PERSTransID = Value
			End Set
		End Property

		Friend Property ServicePeriodYearYYYY() As String
			Get
                ' Values shorter than 4 characters are expanded by CoreRoutines.getFullYear.
                ' Anything 4 characters or longer, even a longer string, is returned unchanged,
                ' which shifts every later field in ToString.
                If _ServicePeriodYearYYYY.Length < 4 Then
                    ServicePeriodYearYYYY = CoreRoutines.getFullYear(_ServicePeriodYearYYYY)
                Else
                    ServicePeriodYearYYYY = _ServicePeriodYearYYYY
                End If
			End Get
			Set(Value As String)
				_ServicePeriodYearYYYY = Value
			End Set
		End Property

		Friend Property ServicePeriodMonthMM() As String
			Get
                ServicePeriodMonthMM = CoreRoutines.GetFixedLengthString(_ServicePeriodMonthMM, 2, "0"c)
			End Get
			Set(Value As String)
				_ServicePeriodMonthMM = Value
			End Set
		End Property

		Friend Property Status() As String
			Get
                ' Unlike the other fields, this one uses a space as filler and passes the extra
                ' True flag.
                Status = CoreRoutines.GetFixedLengthString(_Status, 2, " "c, True)
			End Get
			Set(Value As String)
				_Status = Value
			End Set
		End Property

		''' <summary>
		''' Concatenates district (3), ID (9), year, month (2) and status (2) in this order, then 20
		''' spaces. With a 4-digit year and each field at its stated length, the key is 40
		''' characters. Field order and widths define the key's layout.
		''' </summary>
		Public Overrides Function ToString() As String
			Dim sb As New System.Text.StringBuilder

			sb.Append(District)
			sb.Append(PERSTransID)
			sb.Append(ServicePeriodYearYYYY)
			sb.Append(ServicePeriodMonthMM)
			sb.Append(Status)
			sb.Append(Space(20))

			ToString = sb.ToString
		End Function
		Public Function CompareTo(other As PERSTransSearchParms) As Integer Implements IComparable(Of PERSTransSearchParms).CompareTo
			' The arguments are reversed (other is compared with Me), so sorting with this
			' comparison puts larger ToString values first. For example, a key starting "002"
			' sorts before one starting "001".
			Return String.Compare(other.ToString, Me.ToString)
		End Function
	End Structure

    ''' <summary>
    ''' Set by callers before GetPERSTransRecord, which reads it once to build the request string.
    ''' </summary>
    Private _SearchParms As PERSTransSearchParms
    Public Property SearchParms() As PERSTransSearchParms
        Get
            SearchParms = _SearchParms
        End Get
        Set(Value As PERSTransSearchParms)
            _SearchParms = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the header placed in front of the record data in Update. It has no constructor, so
    ''' ReportingPeriodYearYYYY must be set before ToString, or the Length check throws on Nothing.
    ''' </summary>
    Public Structure PERSTransUpdateParms
        Private _District As String, _EmployeeSSN As String, _ReportingPeriodYearYYYY As String, _ReportingPeriodMonthMM As String
        Private _RecCount As Integer
        Friend Property District() As String
            Get
                District = CoreRoutines.GetFixedLengthString(_District, 3, "0"c)
            End Get
            Set(Value As String)
                _District = Value
            End Set
        End Property

        Friend Property EmployeeSSN() As String
            Get
                EmployeeSSN = CoreRoutines.GetFixedLengthString(_EmployeeSSN, 9, "0"c)
            End Get
            Set(Value As String)
                _EmployeeSSN = Value
            End Set
        End Property

        Friend Property ReportingPeriodYearYYYY() As String
            Get
                If _ReportingPeriodYearYYYY.Length < 4 Then
                    ReportingPeriodYearYYYY = CoreRoutines.getFullYear(_ReportingPeriodYearYYYY)
                Else
                    ReportingPeriodYearYYYY = _ReportingPeriodYearYYYY
                End If
            End Get
            Set(Value As String)
                _ReportingPeriodYearYYYY = Value
            End Set
        End Property

        Friend Property ReportingPeriodMonthMM() As String
            Get
                ReportingPeriodMonthMM = CoreRoutines.GetFixedLengthString(_ReportingPeriodMonthMM, 2, "0"c)
            End Get
            Set(Value As String)
                _ReportingPeriodMonthMM = Value
            End Set
        End Property

        Friend Property RecCount() As Integer
            Get
                RecCount = _RecCount
            End Get
            Set(Value As Integer)
                _RecCount = Value
            End Set
        End Property
        ''' <summary>
        ''' Layout is district (3), SSN (9), year, month (2), record count (3), then 20 spaces.
        ''' Update also sends RecCount on its own as the command's record count, padded to width 4.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim sb As New System.Text.StringBuilder

            sb.Append(District)
            sb.Append(EmployeeSSN)
            sb.Append(ReportingPeriodYearYYYY)
            sb.Append(ReportingPeriodMonthMM)
            sb.Append(CoreRoutines.GetFixedLengthString(_RecCount, 3, "0"c))
            sb.Append(Space(20))

            ToString = sb.ToString
        End Function
    End Structure

    ''' <summary>
    ''' The DataSet filled by ProcessRecords. It is Nothing after ProcessRecords fails to store its
    ''' table.
    ''' </summary>
    Public ReadOnly Property AllRecords() As DataSet
        Get
            AllRecords = _AllRecords_Dataset
        End Get
    End Property

    Protected Friend ReadOnly Property IsSearching() As Boolean
        Get
            IsSearching = _IsSearching
        End Get
    End Property

    ''' <summary>
    ''' Result of the last GetPERSTransRecord; ProcessPERSTransRequest replaces it.
    ''' </summary>
    Private _PERSTransData() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS
    Public ReadOnly Property Requested_PERSTrans() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS()
        Get
            Requested_PERSTrans = _PERSTransData
        End Get
    End Property

    ''' <summary>
    ''' Cuts each string in A into consecutive pieces of length L and returns all pieces in one
    ''' array, in order. Pieces per string are Length / L rounded by CInt, to nearest with ties to
    ''' even. For L = 100, a 300-character string gives 3 pieces. A 250-character string gives 2 and
    ''' drops its last 50 characters. A 350-character string gives 4, the last one 50 characters
    ''' long. Returns Nothing if no piece is produced.
    ''' </summary>
    Private Function SplitRecords(ByVal A() As String, ByVal L As Integer) As String()
        Dim z As Integer = 0
        Dim strTemp() As String = Nothing
        For i% = LBound(A) To UBound(A)
            Dim iTempLen As Integer, rempl As String
            iTempLen = 1
            For t% = 0 To CInt((A(i%).Length / L)) - 1
                z += 1
                ReDim Preserve strTemp(z - 1)
                rempl = Mid(A(i%), iTempLen, L)
                strTemp(z - 1) = Mid(A(i%), iTempLen, L)
                iTempLen += L
            Next
        Next
        Return (strTemp)
    End Function

    'private attributes and methods
    Private Sub HandleTimeout(ByVal sender As Object)
        ' Detaches one receive handler, chosen by the first busy flag found in this order; with no
        ' flag set, it treats the request as a search. The Try keeps any exception here from
        ' stopping the flag reset below.
        Try
            If _IsGettingAllRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf _IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            ElseIf _IsAdding Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
            ElseIf _IsDeleting Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
            Else
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        Catch ex As Exception
        End Try
        ' Clearing these flags lets the wait loops in Add, Update, Delete, GetPERSTransRecord and
        ' GetAllRecords return after a timeout.
        _IsSearching = False : _IsGettingAllRecords = False : _IsUpdating = False : _IsAdding = False : _IsDeleting = False : _IsProcessing = False
        _mainForm.DisplayStatus("Server timed out")
    End Sub

    ''' <summary>
    ''' Does the same cleanup as HandleTimeout, then shows the server's error number and text.
    ''' errnum is ByRef to fit the NotifyErrorInfo handler signature, but it is only read here.
    ''' </summary>
    Private Sub HandleError(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)
        Try
            If _IsGettingAllRecords Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
            ElseIf _IsUpdating Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            ElseIf _IsAdding Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
            ElseIf _IsDeleting Then
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
            Else
                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
            End If
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' Clearing every flag releases whichever wait loop is running. The caller then gets its
        ' default result: False from Update, or the one-element array from GetPERSTransRecord.
        _IsSearching = False : _IsGettingAllRecords = False : _IsUpdating = False : _IsAdding = False : _IsDeleting = False : _IsProcessing = False
        _mainForm.DisplayStatus("Error " & errnum.ToString & " returned from server: " & errdesc)
    End Sub

    ''' <summary>
    ''' Sends one record and blocks until AddDone, HandleTimeout or HandleError clears _IsAdding,
    ''' then until _IsProcessing clears. The record size n is taken from _MySocketProxy, while the
    ''' command goes out on UpdateSocket. Nothing is returned, so callers learn the outcome only
    ''' through the message box and NotifyRecordAdded.
    ''' </summary>
    Protected Friend Sub Add(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal ptd As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS)
        Dim n% = TELTANORSystem.Databases.RETSYS.D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)
        AddHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        _IsAdding = True
        _mainForm.DisplayStatus("Processing PERSTrans Add")
        ' Makes the record exactly n characters. With n = 100, a 90-character string gains 10
        ' spaces and a 110-character string loses its last 10.
        Dim strAdd As String = Left(ptd.AsString(_MySocketProxy.ServerDataType) & Space(n%), n%)
        UpdateSocket.SendCommand( _
            New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo( _
                UpdateSocket.TaskInfo, "05", "02", "00", "Y", strAdd))
        ' DoEvents lets the socket callbacks run on this thread; the loop ends once one of them
        ' clears the flag.
        While _IsAdding
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
    End Sub

    Private Sub AddDone( _
                        ByVal sender As Object, _
                        ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, _
                        ByVal strInfo As String, _
                        ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Detaches all three handlers first, so a later timeout or error event does not run
        ' cleanup for a request that has already completed.
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf AddDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' _IsProcessing goes True before _IsAdding goes False, so the caller never sees both flags
        ' clear while this handler is still running.
        _IsProcessing = True
        _IsAdding = False
        ' Only statuses 04, 05 and 06 are reported as failures; any other status passes silently.
        ' NotifyRecordAdded is raised either way.
        Select Case MH.strStatus
            Case "04", "05", "06"
                MsgBox("Problem encountered with record add." & vbCrLf & _
                       "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
        End Select
        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        _IsProcessing = False
        RaiseEvent NotifyRecordAdded()
    End Sub

    ''' <summary>
    ''' Returns True only when UpdateDone sees status 02 or 03; a timeout, an error or any other
    ''' status leaves it False. A record that cannot be put into the request is not sent, and its
    ''' error is thrown to the caller.
    ''' </summary>
    Protected Friend Function Update(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal parms As PERSTransUpdateParms, _
                                     ByVal DPT As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS()) As Boolean
        Dim n% = TELTANORSystem.Databases.RETSYS.D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)
        ' The request begins with the header text from parms.ToString, and every record is
        ' appended after it.
        Dim strAllRecs As String = parms.ToString
        ' Caching mode and ResetRecords make _SCB collect this reply's records from an empty
        ' store.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        _IsUpdating = True
        _UpdateSucceeded = False
        _mainForm.DisplayStatus("Processing PERSTrans Update")

        Dim strAdd As String
        Dim index% = 0
        Dim P As Integer

        ' A record that cannot be put into the request ends the call before anything is sent,
        ' and the error is passed on to the caller.
        Try
            For Each i As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS In DPT
                index% += 1
                Integer.TryParse(Format((50 * index) / parms.RecCount, ""), P)
                If P < 0 Then P = 0 Else If P > 100 Then P = 100
                ' On MPE servers, each record is followed by its DptApptId padded to 10
                ' characters. This is the same 10-character tail that ProcessPERSTransRequest
                ' reads back.
                strAdd = i.AsString(_MySocketProxy.ServerDataType)
                If _MySocketProxy.ServerDataType = "MPE" Then
                    strAdd += i.DptApptId.PadRight(10, " "c)
                End If
                strAllRecs &= strAdd
            Next
        Catch ex As Exception
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
            _IsUpdating = False
            Throw
        End Try

        ' Sent under task name HRCART, keeping the socket's own application and task values.
        Dim sti As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(UpdateSocket.TaskInfo.Task_App, "HRCART", UpdateSocket.TaskInfo.Task_Task)
        Dim sci As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(sti, "04", "03", "00", "Y", strAllRecs)
        ' The record count comes from parms.RecCount, not from DPT's length, and is padded to 4
        ' with '0'.
        sci.NumberOfRecords = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(parms.RecCount, 4, "0"c)
        UpdateSocket.SendCommand(sci)

        ' Waits for UpdateDone, HandleTimeout or HandleError; only UpdateDone can set
        ' _UpdateSucceeded.
        While _IsUpdating
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While

        Update = _UpdateSucceeded
    End Function

    Private Sub UpdateDone( _
                            ByVal sender As Object, _
                            ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, _
                            ByVal strInfo As String, _
                            ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf UpdateDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsProcessing = True
        _IsUpdating = False
        ' Both 02 and 03 count as success, and 04 to 06 show the server's message. Any other
        ' status leaves the result False with no message.
        Select Case MH.strStatus
            Case "02"
                _UpdateSucceeded = True
                modGlobal.SplitRecords(_SCB.Records, CInt(MH.strRec_Size))
            Case "03"
                _UpdateSucceeded = True
            Case "04", "05", "06"
                MsgBox("Problem encountered with record update." & vbCrLf & _
                       "The server returned the following message: " & strInfo, MsgBoxStyle.Exclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
        End Select
        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        _IsProcessing = False
        RaiseEvent NotifyRecordUpdated()
    End Sub

    Protected Friend Sub Delete(ByRef UpdateSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal RecordID As String)
        ' Builds the key sent to the server: UserDiNo followed by RecordID padded or cut to 12
        ' characters. For example, "ABC" becomes the prefix, then "ABC", then 9 spaces.
        RecordID = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & Left((RecordID & Space$(12)), 12)
        AddHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        _IsDeleting = True
        _mainForm.DisplayStatus("Processing Delete")
        UpdateSocket.SendCommand( _
           New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo( _
               UpdateSocket.TaskInfo, "05", "04", "00", "Y", RecordID))
        While _IsDeleting
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
    End Sub

    Private Sub DeleteDone(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf DeleteDone
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        _IsDeleting = False
        ' Both branches do the same cleanup and raise NotifyRecordDeleted; the failure branch only
        ' shows the message box first. Listeners therefore cannot tell success from failure
        ' through the event.
        Select Case MH.strStatus
            Case "04", "05", "06"
                MsgBox("Problem encountered with record deletion." & vbCrLf & _
                   "The server returned the following message: " & strInfo, vbExclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordDeleted()
            Case Else
                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyRecordDeleted()
        End Select
    End Sub

    ''' <summary>
    ''' Sends the SearchParms key and blocks until ProcessPERSTransRequest, HandleTimeout or
    ''' HandleError clears _IsSearching. The returned array is the same instance that
    ''' Requested_PERSTrans exposes.
    ''' </summary>
    Protected Friend Function GetPERSTransRecord(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS()
        Dim str_SearchParms As String = _SearchParms.ToString
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        _IsSearching = True
        ' Starts with a one-element array. That array is what comes back when the reply holds no
        ' records or the request times out or fails.
        ReDim _PERSTransData(0)
        Dim sti As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo(SearchSocket.TaskInfo.Task_App, "HRCART", SearchSocket.TaskInfo.Task_Task)
        SearchSocket.SendCommand(sti, _
                                 New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(sti, "03", "03", "00", "Y", str_SearchParms))

        While _IsSearching
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
        Return _PERSTransData
    End Function

    Protected Friend Sub ProcessPERSTransRequest(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessPERSTransRequest
        _IsProcessing = True
        _IsSearching = False

        Dim StringArray() As String = _SCB.Records
        System.Windows.Forms.Application.DoEvents()
        ' A Nothing first entry means no records arrived. The array then stays at the single
        ' element set by GetPERSTransRecord.
        If Not StringArray(0) Is Nothing Then
            Dim size As Integer = TELTANORSystem.Databases.RETSYS.D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)
            If _MySocketProxy.ServerDataType = "MPE" Then
                ' MPE records carry a 10-character DptApptId after the normal record, so each
                ' piece is 10 characters longer.
                size += 10
            End If
            Dim s2() As String = modGlobal.SplitRecords(StringArray, size)
            ' This is the upper bound, not the count, so ReDim with it makes the array exactly as
            ' long as s2.
            Dim RecordCount As Integer = s2.GetUpperBound(0)

            ReDim _PERSTransData(RecordCount)
            ' A parse error ends the loop without notice; elements after the failing one keep
            ' their default values.
            Try
                Dim forindex As Integer = 0
                For Each ind As String In s2
                    _PERSTransData(forindex) = _PERSTransData(forindex).FromString(s2(forindex), _MySocketProxy.ServerDataType)
                    If _MySocketProxy.ServerDataType = "MPE" Then
                        Try
                            ' Reads the last 10 characters of the piece. With size = 110, Mid(ind,
                            ' 101, 10) takes positions 101 to 110.
                            _PERSTransData(forindex).DptApptId = Mid(ind, size - 9, 10)
                        Catch ex As Exception
                        End Try
                    End If
                    forindex += 1
                Next
            Catch ex As Exception
            End Try
        End If

        _mainForm.DisplayStatus("")
        TELTANORGlobal.CloseProgress()
        _IsProcessing = False
        RaiseEvent NotifyRecordRetrieved()
    End Sub

    Protected Friend Sub GetAllRecords(ByRef GetSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()

        ' Reset clears the previous result before the request goes out.
        _AllRecords_Dataset.Reset()
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyErrorInfo, AddressOf HandleError

        _IsGettingAllRecords = True
        ' The request data is only the user's UserDiNo, with no search key.
        GetSocket.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(GetSocket.TaskInfo, "05", "07", "00", "N", TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo))
        While _IsGettingAllRecords
            Application.DoEvents()
        End While
        While _IsProcessing
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>
    ''' On statuses 04 to 06, shows the server message and raises NotifyGetAllRecordsDone without
    ''' touching the DataSet. Otherwise it builds a 15-column table, fills five columns from each
    ''' fixed-size record and stores the table in _AllRecords_Dataset.
    ''' </summary>
    Protected Friend Sub ProcessRecords( _
        ByVal sender As Object, _
        ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, _
        ByVal strInfo As String, _
        ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessRecords
        RemoveHandler _SCB.NotifyErrorInfo, AddressOf HandleError
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _IsGettingAllRecords = False
        _IsProcessing = True
        Select Case MH.strStatus
            Case "04", "05", "06"
                MsgBox("Problem encountered with record retrieval." & vbCrLf & _
                   "The server returned the following message: " & strInfo, vbExclamation, TELTANORGlobal.ApplicationFriendlyName & " - Operation Failed")
                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
                RaiseEvent NotifyGetAllRecordsDone()
            Case Else
                ' Record size used to split the reply. Unlike ProcessPERSTransRequest, no MPE tail
                ' is added here.
                Dim n% = TELTANORSystem.Databases.RETSYS.D_PERS_TRANS.GetSize(_MySocketProxy.ServerDataType)

                Dim AllRecs() As String = _SCB.Records
                ' One buffer reused for every row; each row copies its values out of it.
                Dim rec As PERSTransData = New PERSTransData("dummy")

                Dim dt As New DataTable
                Try
                    Dim dc As DataColumn

                    dc = New DataColumn
                    dc.ColumnName = "District"
                    ' MaxLength is enforced when a row value is set. A District longer than 2
                    ' characters makes the assignment throw, and the Catch below then leaves that
                    ' row out.
                    dc.MaxLength = 2
                    dt.Columns.Add(dc)

                    dc = New DataColumn
                    dc.ColumnName = "PERSTransID"
                    dc.MaxLength = 16
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "Name"
                    dc.MaxLength = 30
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "Abbreviation"
                    dc.MaxLength = 8
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "QueueDistrict"
                    dc.MaxLength = 2
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "QueueID"
                    dc.MaxLength = 12
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "RuleDistrict"
                    dc.MaxLength = 2
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "RuleID"
                    dc.MaxLength = 12
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "UseinRoute"
                    dc.MaxLength = 1
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "EvaluateRoute"
                    dc.MaxLength = 1
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "POAssign"
                    dc.MaxLength = 1
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "DefReferral"
                    dc.MaxLength = 1
                    dt.Columns.Add(dc)

                    dc = New DataColumn
                    dc.ColumnName = "AuditDate"
                    ' AuditDate is typed DateTime, so a DptAuditDate that cannot be converted also
                    ' leaves its row out.
                    dc.DataType = System.Type.GetType("System.DateTime")
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "AuditTime"
                    dt.Columns.Add(dc)
                    dc = New DataColumn
                    dc.ColumnName = "AuditID"
                    dc.MaxLength = 8
                    dt.Columns.Add(dc)
                Catch
                End Try

                If Not AllRecs(LBound(AllRecs)) Is Nothing Then
                    Dim s As String()
                    ' Uses this class's own SplitRecords, so its rounding of partial pieces
                    ' applies here.
                    s = SplitRecords(AllRecs, n)
                    For i% = LBound(s) To UBound(s)
                        Application.DoEvents()
                        _mainForm.DisplayStatus("Loading " & i + 1 & " of " & UBound(s) + 1 & " PERSTrans records")
                        Try
                            rec.PERSTrans = rec.PERSTrans.FromString(s(i), _MySocketProxy.ServerDataType)
                        Catch
                        End Try
                        Dim dr As DataRow
                        Try
                            dr = dt.NewRow
                            ' Only District, PERSTransID (taken from DptSsn) and the three audit
                            ' columns are filled; the other ten columns stay DBNull.
                            dr("District") = Trim(rec.PERSTrans.DptDiNo)
                            dr("PERSTransID") = rec.PERSTrans.DptSsn
                            dr("AuditDate") = rec.PERSTrans.DptAuditDate
                            dr("AuditTime") = rec.PERSTrans.DptAuditTime
                            dr("AuditID") = rec.PERSTrans.DptAuditId
                            dt.Rows.Add(dr)
                        Catch
                            dr = Nothing
                        End Try
                    Next
                End If
                Try
                    dt.AcceptChanges()
                    ' A DataTable added without a name is given the name Table1 by the table
                    ' collection, and that is the name checked here. If Table1 already exists, it
                    ' is cleared and merged, so the same table object stays in place.
                    If _AllRecords_Dataset.Tables.Contains("Table1") Then
                        _AllRecords_Dataset.Tables("Table1").Clear()
                        _AllRecords_Dataset.Tables("Table1").Merge(dt)
                    Else
                        _AllRecords_Dataset.Tables.Add(dt)
                    End If
                    _AllRecords_Dataset.AcceptChanges()
                Catch
                    ' After this, AllRecords returns Nothing.
                    _AllRecords_Dataset = Nothing
                End Try
                ' The event fires before the status text is cleared and while _IsProcessing is
                ' still True, so listeners run before GetAllRecords returns.
                RaiseEvent NotifyGetAllRecordsDone()
                _mainForm.DisplayStatus("")
                TELTANORGlobal.CloseProgress()
                _IsProcessing = False
        End Select
    End Sub

    ''' <summary>
    ''' Busy flag for GetAllRecords; HandleTimeout and HandleError check it first.
    ''' </summary>
    Private _IsGettingAllRecords As Boolean = False
    Private _AllRecords_Dataset As New System.Data.DataSet

	''' <summary>
	''' Each event is raised by its matching completion handler. HandleTimeout and HandleError raise
	''' none of them, so listeners are not told about timeouts or errors.
	''' </summary>
	Public Event NotifyRecordRetrieved()
	Public Event NotifyGetAllRecordsDone()
	Public Event NotifyRecordUpdated()
	Public Event NotifyRecordAdded()
	Public Event NotifyRecordDeleted()
	Public Event NotifyIDtoNameDescUpdated()
End Class

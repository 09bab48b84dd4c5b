' Runs employee lookups against the server through the shared socket callback object _SCB and
' turns the replies into EMP_DATA rows or a filled Employee. Each request method clears the
' callback's record cache, subscribes a reply handler and HandleTimeout, and sends a command. It
' then spins on Application.DoEvents until shared flags are cleared. Search pairs with
' ProcessEmployeeSearchEx, which parses fixed-length rows into a shared array and sorts it;
' GetEmpDemographic pairs with ProcessGetEmpDemographic, which maps one PER_PAY record onto a
' preallocated Employee. Because results and flags are Shared, requests must not overlap.
Option Strict Off
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Partial Public Class Employee
    Inherits Person

#Region "Member Variables"
    ''' <summary>
    ''' Rows from the latest Search reply, sorted. This stays Nothing when the server returns no
    ''' records, and Search then returns that Nothing.
    ''' </summary>
    Private Shared _SearchResults As EMP_DATA()
    ''' <summary>
    ''' GetEmpDemographic and GetEmployee allocate this empty before sending, and the reply handler
    ''' fills it in. It is returned as it stands if the reply carries no data.
    ''' </summary>
    Private Shared _GetEmployeeResult As Employee
    ''' <summary>
    ''' Socket of the latest single-employee request, stored before its command is sent.
    ''' </summary>
    Private Shared _SearchSocket As TELTANORSocketProxy
    ''' <summary>
    ''' True from the moment Search sends its query until ProcessEmployeeSearchEx starts on the
    ''' reply; Search's first wait loop spins on it.
    ''' </summary>
    Private Shared _IsSearching As Boolean
    ''' <summary>
    ''' True while a reply is being turned into results. Every request method waits on it before
    ''' returning, and both handlers in this class clear it on every exit path.
    ''' </summary>
    Private Shared _IsProcessing As Boolean

    ''' <summary>
    ''' GetEmployee sets _WaitingForPerPay and then waits on these four flags in turn; a flag that
    ''' is already False lets its loop pass at once.
    ''' </summary>
    Private Shared _WaitingForPerPay As Boolean
    Private Shared _WaitingForPPEX As Boolean
    Private Shared _WaitingForPEmerData As Boolean
    Private Shared _WaitingForHasNameHistory As Boolean
    ''' <summary>
    ''' When True, Search skips its status messages and sets the callback's SuppressStatus, and the
    ''' search handler skips progress dialog updates.
    ''' </summary>
    Private Shared _SuppressProgressForEmpSearch As Boolean

    ''' <summary>
    ''' Buffer Length of Fixed Length Blocks in the WebService and WebClient
    ''' </summary>
    Private Const EMP_BUFFER_LENGTH As Integer = 297
    ''' <summary>
    ''' Last PER_PAY record parsed by ProcessGetEmpDemographic; it is both the mapping source and
    ''' stored on the result as PPPerpayData.
    ''' </summary>
    Private Shared _PerPay As PER_PAY
#End Region

#Region "Utility Procedures and Functions"
    ''' <summary>
    ''' Reply handler for Search. It removes its own subscription first, so a later reply cannot
    ''' re-enter it.
    ''' </summary>
    Private Shared Sub ProcessEmployeeSearchEx(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' 1. Remove subscription to receive event from call back box
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessEmployeeSearchEx

        '++ 2. Set up flag to show that we are processing the search
        _IsProcessing = True
        ' _IsProcessing goes True before _IsSearching goes False, so Search moves from its first
        ' wait loop straight into the second and never sees both False while rows are still
        ' unparsed.
        _IsSearching = False

        '++ 3. Get the records
        Dim Records() As String = _SCB.Records

        '++ 4. Checks for No Records
        If Records(LBound(Records)) Is Nothing Then
            ' An empty cache is detected by a Nothing first element. _SearchResults stays the
            ' Nothing that Search set, so Search returns Nothing.
            _mainForm.DisplayStatus("No records found")

            If Not _SuppressProgressForEmpSearch Then
                ShowProgress(ApplicationFriendlyName, "No records found", 56, True, False, 0)
            End If

            ' Clearing the flag here is what releases Search's wait loop on the empty path.
            _IsProcessing = False
            Return
        End If

        '++ 5. Determine Record Size
        Dim EmpBufferLength As Integer = EMP_BUFFER_LENGTH

        ' The record length used for splitting comes from the reply header's strRec_Size via
        ' Integer.TryParse.
        Integer.TryParse(MH.strRec_Size, EmpBufferLength)

        If (EmpBufferLength > EMP_BUFFER_LENGTH) Then
            With EmployeeSearchManager.EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo
                Dim AdditionalFieldDef As FieldInfo() = .EnabledAdditionalFieldDefs
            End With
        End If
        '++ 6. Parse the records using new Robust Parser
        Dim ParsedRecords() As String = SplitRecords(Records, EmpBufferLength)

        '++ 7. Get the number of parsed records
        Dim RecordsCount As Integer = ParsedRecords.Length

        '++ 8. Let pending UI messages be processed
        Application.DoEvents()

        '++ 9. Instance of mainForm... if for some reason the mainForm becomes null...
        Dim mainForm As frmMain = _mainForm

        '++ 10. Reporting records status
        mainForm.DisplayStatus(UBound(ParsedRecords) + 1 & " records received. Starting processing..")

        If Not _SuppressProgressForEmpSearch Then
            ShowProgress(ApplicationFriendlyName, UBound(ParsedRecords) + 1 & " records received. Processing records..", 56, True, False, 0)
        End If

        '++ 11. Array to Hold the Parsed Records
        ReDim _SearchResults(RecordsCount - 1)

        '++ 12. Starts the Processing of the Records
        For i = 0 To RecordsCount - 1
            Application.DoEvents()

            _mainForm.DisplayStatus("Processing " & i + 1 & " of " & RecordsCount & " records")

            If Not _SuppressProgressForEmpSearch Then
                ' CInt((i + 1) / RecordsCount * 100) gives the percentage; with 3 records the bar
                ' moves to 33, 67 and 100.
                ShowProgress(ApplicationFriendlyName, "Processing " & i + 1 & " of " & RecordsCount & " records", CInt((i + 1) / RecordsCount * 100), True, False, 0)
            End If
            ' Only the first EMP_BUFFER_LENGTH characters go to EMP_DATA.FromString, so extra
            ' characters in longer records are dropped. A record shorter than 297 characters makes
            ' Substring throw.
            Dim CurrRecord As EMP_DATA = EMP_DATA.FromString(ParsedRecords(i).Substring(0, EMP_BUFFER_LENGTH))
            _SearchResults(i) = CurrRecord

        Next i

        ' The sort uses EMP_DATA's own comparison, so callers see the order that type defines, not
        ' the server's order.
        Array.Sort(_SearchResults)

        _mainForm.DisplayStatus("Completed processing. Returning to caller")

        If Not _SuppressProgressForEmpSearch Then
            ShowProgress(ApplicationFriendlyName, "Processing complete. Returning to caller..", 76, True, False, 0)
        End If

        ' Cleared only after sorting, so Search returns the finished array.
        _IsProcessing = False

    End Sub

#End Region

    ''' <summary>
    ''' Searches for employee(s) using an EmployeeSearchSpec structure acquired from the UI
    ''' </summary>
    ''' <param name="SearchSocket">An instance of a <see cref="TELTANORSocketProxy"/> object which handles IO with the server</param>
    Protected Friend Shared Function Search(ByRef SearchSocket As TELTANORSocketProxy, Spec As EMPLOYEE_SEARCH_SPEC_EX) As EMP_DATA()
        Dim SearchKey As String = (Spec.ToString(True))

        ' 1. Specify caching mode
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        ' 2. Clear cache
        _SCB.ResetRecords()

        ' 3. Supress Progress if requested
        _SCB.SuppressStatus = _SuppressProgressForEmpSearch

        ' 4. Register delegate.
        If Not _SuppressProgressForEmpSearch Then
            _mainForm.DisplayStatus("Registering Callback Delegate..")
        End If
        ' Subscribed before the command is sent so the reply has a handler when it arrives;
        ' ProcessEmployeeSearchEx removes this subscription itself.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessEmployeeSearchEx

        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsSearching = True

        If Not _SuppressProgressForEmpSearch Then
            _mainForm.DisplayStatus("Sending query to server..")
        End If

        ' Reset because an empty reply leaves the array untouched; without this Search would
        ' return the previous results instead of Nothing.
        _SearchResults = Nothing

        SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRELSX", "GENERAL")

        ' The command goes to task HRELSX; its reply arrives through _SCB and is handled by
        ' ProcessEmployeeSearchEx.
        SearchSocket.SendCommand(New ServerCommandInfo(SearchSocket.TaskInfo, "02", "04", "00", "N", SearchKey))
        If Not _SuppressProgressForEmpSearch Then
            _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")
        End If
        ' Blocks the caller while pumping Windows messages so the form keeps painting and queued
        ' events can run. The loop ends only when some handler sets the flag False.
        While _IsSearching
            ' Do some work
            Application.DoEvents()
        End While

        While _IsProcessing
            Application.DoEvents()
        End While

        Return _SearchResults
    End Function
    ''' <summary>
    ''' Builds a minimal Employee from a search row, passing only District and SSN to the
    ''' constructor.
    ''' </summary>
    Protected Friend Shared Function Parse(data As EMP_DATA) As Employee

        Return New Employee(data.District, data.SSN)

    End Function

    ''' <summary>
    ''' Maps the flag to its one-character server code: ActiveOnly to a space, TerminatedOnly to O,
    ''' Both to I, and any other value, including Unspecified, to a hyphen.
    ''' </summary>
    Protected Friend Shared Function TermFlagToString(TF As EMP_TERM_FLAG) As String
        Return If(TF = EMP_TERM_FLAG.ActiveOnly, Space(1), If(TF = EMP_TERM_FLAG.TerminatedOnly, "O", If(TF = EMP_TERM_FLAG.Both, "I", "-")))
    End Function

    ''' <summary>
    ''' Inverse of TermFlagToString. Comparison is case-sensitive, so a string matching none of the
    ''' four codes, such as a lowercase o, yields Nothing, which becomes the enum's default value.
    ''' </summary>
    Protected Friend Shared Function StringToTermFlag(TFS As String) As EMP_TERM_FLAG
        Return If(TFS = Space(1), EMP_TERM_FLAG.ActiveOnly, If(TFS = "-", EMP_TERM_FLAG.Unspecified, If(TFS = "O", EMP_TERM_FLAG.TerminatedOnly, If(TFS = "I", EMP_TERM_FLAG.Both, Nothing))))
    End Function

    ''' <summary>
    ''' Retrieves the demographic data of an employee from the server
    ''' </summary>
    Protected Friend Shared Function GetEmpDemographic(ByRef SearchSocket As TELTANORSocketProxy, Key As String) As Employee
        Dim SearchKey As String = (Key)

        ' 1. Specify caching mode
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        ' 2. Clear cache
        _SCB.ResetRecords()

        ' 3. Supress Progress if requested
        _SCB.SuppressStatus = False

        ' 4. Register delegate.
        _mainForm.DisplayStatus("Registering Callback Delegate..")

        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetEmpDemographic

        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mainForm.DisplayStatus("Sending query to server..")

        ' Preallocated empty so the handler can fill it in place; if the reply carries no PER_PAY
        ' data, this empty object is returned.
        _GetEmployeeResult = New Employee(Nothing, Nothing)

        _SearchSocket = SearchSocket
        ' Same task and command codes as GetEmployee; only the reply handler differs.
        _SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CI As New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "01", "00", "N", SearchKey)

        ' Set before the send. If it were set after, a reply handled during SendCommand would
        ' clear it first, and this line would then set it True again so the wait loop never ends.
        _IsProcessing = True


        With _SearchSocket
            .CommandInfo = CI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")

        ' Do some work
        While _IsProcessing


            Application.DoEvents()

        End While

        ' Handlers are removed after the wait so a late reply or timeout does not act on the next
        ' request; any exception from removal is swallowed.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetEmpDemographic

        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try


        ' SuppressProgressForEmpData is a separate switch from _SuppressProgressForEmpSearch and
        ' governs only closing the progress display.
        If Not SuppressProgressForEmpData Then
            CloseProgress()
        End If

        _mainForm.DisplayStatus(Nothing)


        Return _GetEmployeeResult


    End Function

    ''' <summary>
    ''' Reply handler for GetEmpDemographic. Only Records(0) is parsed, so any further cached
    ''' records are ignored.
    ''' </summary>
    Private Shared Sub ProcessGetEmpDemographic(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        Dim Records As String() = Nothing

        Dim hasNameHistorySingler As Boolean = False

        Dim perPayLoaded As Boolean = False

        Select Case MH.strCmd
            Case "04"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' _PerPay is loaded only on status 03 with records present. Any other
                            ' reply leaves _GetEmployeeResult as the fresh, unfilled Employee.
                            Case "03"
                                Records = _SCB.Records

                                If Records(LBound(Records)) Is Nothing Then
                                    _mainForm.DisplayStatus("No perpay records found")
                                    Exit Select
                                End If

                                _mainForm.DisplayStatus("Perpay records received")

                                _PerPay = _PerPay.FromString(Records(0), _MySocketProxy.ServerDataType)
                                perPayLoaded = True


                            Case "04"
                                _mainForm.DisplayStatus("No perpay records found")


                        End Select
                End Select
        End Select

        ' Every path that did not parse a record ends here with _IsProcessing cleared, which
        ' releases GetEmpDemographic's wait loop.
        If Not perPayLoaded Then
            _IsProcessing = False
            Return
        End If

        Application.DoEvents()
        _mainForm.DisplayStatus("Records received. Starting processing..")

        '++ 13. Starts the Processing of the Records
        With _GetEmployeeResult
            .District = _PerPay.DiSsn
            .ExternalRefNumber = _PerPay.EmpNo

            ' The SSN is formatted by GetFixedLengthString to width 9, with 0 as the fill
            ' character.
            .SSN = GetFixedLengthString(_PerPay.Ssn.ToString, 9, "0"c, False)

            .Title = _PerPay.Appel
            .LastName = _PerPay.LastName
            .FirstName = _PerPay.FirstName

            ' MidInit feeds both MiddleName and MiddleInitial.
            .MiddleName = _PerPay.MidInit
            .MiddleInitial = _PerPay.MidInit


            .PreferredName = _PerPay.PrefName
            .MailAddress = New CONTACTINFO With {
                .ADDRESS = New ADDRESSINFO With {
                    .Line1 = _PerPay.Street,
                    .City = _PerPay.City,
                    .ZIP = _PerPay.ZipCode
                    }}

            ' Compared after UCase, so Y or y sets the flag, and anything else, including blank,
            ' clears it.
            .RestrictAddress = IIf(UCase(_PerPay.RestrictAddr) = "Y", True, False)

            ' A zero area code or number becomes an empty string rather than zeros; any other
            ' value is fixed to 3 or 7 characters with 0 as fill.
            Dim homePhoneInfo As New PHONEINFO With {
                    .Number = New PHONENUMBER With {
                        .AreaCode = IIf(_PerPay.AreaCode = 0, "", GetFixedLengthString(_PerPay.AreaCode, 3, "0"c, True)),
                        .Number = IIf(_PerPay.PhoneNo = 0, "", GetFixedLengthString(_PerPay.PhoneNo, 7, "0"c, True))
                        }}

            ' Blank or whitespace-only types become Nothing; the work phone below copies its type
            ' without this check.
            If String.IsNullOrEmpty(Trim(_PerPay.PhoneType)) Then
                homePhoneInfo.PhoneType = Nothing
            Else
                homePhoneInfo.PhoneType = _PerPay.PhoneType
            End If
            .HomePhone = homePhoneInfo


            .RestrictPhone = IIf(UCase(_PerPay.RestrictPhone) = "Y", True, False)

            .WorkPhone = New PHONEINFO With {
               .Number = New PHONENUMBER With {
                   .AreaCode = IIf(_PerPay.WorkAreaCode = 0, "", GetFixedLengthString(_PerPay.WorkAreaCode, 3, "0"c, True)),
                   .Number = IIf(_PerPay.WorkPhoneNo = 0, "", GetFixedLengthString(_PerPay.WorkPhoneNo, 7, "0"c, True)),
                   .Extension = _PerPay.WorkPhoneExt
                   },
                  .PhoneType = _PerPay.WorkPhoneType
                }

            ' Contact Info Address
            .StateMail = _PerPay.State

            ' Dates
            .HireDate = _PerPay.HireDate
            .RehireDate = _PerPay.RehireDate
            .OrigDate = _PerPay.OrigHireDate
            .DOB = _PerPay.BirthDate
            .LongBaseDate = _PerPay.LongBaseDate
            .AnnBaseDate = _PerPay.AnnBaseDate

            ' Termination Info
            .TerminationReason = _PerPay.TrNo
            .TerminationDate = _PerPay.TermDate

            ' SEID
            .SEID = _PerPay.Seid
            .SEIDFlag = _PerPay.SeidFlag

            ' HR 2000
            .OKtoPay = _PerPay.OkToPay
            .ElligibleForRehire = _PerPay.EligibleForRehire

            ' Dates
            .EVDueDate = _PerPay.EvalDueDate

            .FingerPrintDate = _PerPay.FingerprintDate
            .FingerPrintFlag = _PerPay.FingerprintFlag
            .SeniorityDate = _PerPay.SenDate
            .PSeniorityDate = _PerPay.PrevSenDate
            .MiscDate = _PerPay.MiscDate

            'Elements
            .EmployeeType = _PerPay.EmpType
            .Group = _PerPay.Group
            .Gender = HPSexToGenderInfo(_PerPay.Sex)
            .I9_1 = _PerPay.I9BStat
            .I9_2 = _PerPay.I9CStat
            .BargainingUnit = _PerPay.BuNo
            .Ethnicity = _PerPay.Ethnic
            .RaceEthnic = _PerPay.RaceEthnic
            .Race = _PerPay.Race
            .ReportCode = _PerPay.RcNo

            ' --- Flags
            ' 1-Hispanic/Latino
            .HispanicLatino = HPYesNoToBoolean(_PerPay.HispanicLatino)

            ' 2-Disabled
            .Disabled = HPYesNoToBoolean(_PerPay.Handicapped)
            ' 3-Fringe
            .Fringe = HPYesNoToBoolean(_PerPay.Fringe)

            ' 4-Veteran
            .Veteran = HPYesNoToBoolean(_PerPay.Veteran)

            ' 5-Dependants
            .NoOfDependants = SafeString2Integer(_PerPay.NoDependents)
            ' 6-Loyality Oath
            .Loyalty = HPYesNoToBoolean(_PerPay.LoyaltyOath)


            .HasNameHistory = hasNameHistorySingler
            .PPPerpayData = _PerPay
        End With

        _mainForm.DisplayStatus("Completed processing. Returning to caller")

        ' Cleared last, after every field is assigned, so GetEmpDemographic never returns a
        ' half-filled Employee.
        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Retrieves an employee from the server
    ''' </summary>
    Protected Friend Shared Function GetEmployee(ByRef SearchSocket As TELTANORSocketProxy, Key As String) As Employee
        ' Sends the same request as GetEmpDemographic but is answered by ProcessGetEmployee, and
        ' it waits on four extra flags before _IsProcessing.
        Dim SearchKey As String = (Key)

        ' 1. Specify caching mode
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS

        ' 2. Clear cache
        _SCB.ResetRecords()

        ' 3. Supress Progress if requested
        _SCB.SuppressStatus = False

        ' 4. Register delegate.
        _mainForm.DisplayStatus("Registering Callback Delegate..")
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetEmployee

        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        ' Set before sending so the first wait loop below blocks until the PER_PAY reply has been
        ' handled.
        _WaitingForPerPay = True
        _mainForm.DisplayStatus("Sending query to server..")

        _GetEmployeeResult = New Employee(Nothing, Nothing)

        _SearchSocket = SearchSocket
        _SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CI As New ServerCommandInfo(_SearchSocket.TaskInfo, "04", "01", "00", "N", SearchKey)

        _IsProcessing = True


        With _SearchSocket
            .CommandInfo = CI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        _mainForm.DisplayStatus("Query sent to server. Waiting for reply..")

        ' Do some work
        While _WaitingForPerPay
            Application.DoEvents()
        End While

        ' _WaitingForPPEX, _WaitingForPEmerData and _WaitingForHasNameHistory are not set in this
        ' method; their loops block only if something sets them True during the earlier waits.
        While _WaitingForPPEX
            Application.DoEvents()
        End While

        While _WaitingForPEmerData
            Application.DoEvents()
        End While

        While _WaitingForHasNameHistory
            Application.DoEvents()
        End While

        While _IsProcessing


            Application.DoEvents()

        End While

        ' Removal mirrors GetEmpDemographic, so the next request starts with no stale
        ' ProcessGetEmployee subscription.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessGetEmployee

        Catch ex As Exception

        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try


        If Not SuppressProgressForEmpData Then
            CloseProgress()
        End If

        _mainForm.DisplayStatus(Nothing)


        ' Returns the preallocated Employee whether or not the reply filled it.
        Return _GetEmployeeResult


    End Function

End Class

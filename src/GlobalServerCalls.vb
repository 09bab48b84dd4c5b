' Runs blocking request/response calls to a remote server and turns the fixed-width reply records
' into dates and arrays of payroll lookup records. Each public call sets up EntryPoint._SCB to
' cache records and subscribes a reply handler and HandleTimeout. It then raises _IsProcessing,
' sends a command built from task, command and option codes, and pumps Windows messages with
' Application.DoEvents until the flag is cleared. Each handler checks that the reply header
' matches its command, unsubscribes, parses the cached records and writes results into modGlobal
' or this class's shared fields. All calls share one busy flag and one record cache, so whichever
' handler clears the flag ends the wait loop that is running. The lookup calls run SetupMetaData
' first while _booMetaDataSetup is still False.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.STRSMaintenance

Imports TELTANORSystem.TELTANORNetBase.TELTANORNetBaseStructures
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS

Partial Public NotInheritable Class GlobalServerCalls

    ''' <summary>
    ''' Busy flag that is raised just before each command is sent and cleared once the matching
    ''' reply is handled. Every wait loop in this class spins on it. GetSoftwareDate treats a raised
    ''' flag as a reason to skip the server round trip.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _IsSearching As Boolean
    Private Shared _ProgOption As PERPAY.PROG_OPTION
    ''' <summary>
    ''' Header of the last job code, job category or location reply that reached its parsing step,
    ''' kept after the handler returns.
    ''' </summary>
    Private Shared _LastMessageHeader As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET
    Private Shared _GetLinkedPaySchedulesResult As PAY_SCHEDULE_RECORD()
    Private Shared _PCSchedule As PERPAY.D_PC_SCHEDULE
    Private Shared _PERSLoadHistoryRecords As String()
    Private Shared _STRSLoadHistoryRecords As String()
    Private Shared _mySocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    Private Shared _holdDelRecData As DelRecData
    Private Shared _holdPERSSCTypeData As PERSSCTypeData
    Private Shared _holdSCTypeData As SCTypeData
    Private Shared _holdSCCatData As SCCatData
    Private Shared _holdSTRSRatesData As STRSRatesData
    Private Shared _holdPERSRatesData As PERSRatesData
    Private Shared _holdUseTypeData As UseTypeData
    Private Shared _holdSCMapData As SCMapData
    Private Shared _numOfRecsReturned As Integer
    Private Shared _holdGetCalSTRSCodesData As GetCalSTRSCodesData
    Private Shared _UpdateRetCAMasterSTRSResult As UpdateRetCAMasterSTRSResult

#Region "Public Interface"
#Region "MaintainRCATypeCodes"
    ''' <summary>
    ''' Reply status codes compared with MessageHeaderNET.strStatus. In the handlers shown, 03 means
    ''' records are present to parse and 04 produces an empty result.
    ''' </summary>
    Private Const STR_03 As String = "03"
    Private Const STR_04 As String = "04"
    Private Const STR_11 As String = "11"
    Private Const STR_26 As String = "26"
    Private Shared _GetPayCodeResult As PayCode
    Private Shared _GetPayCodeResults() As PayCode
    Public Shared _GetPayCodeResultErrorMsg As String
#End Region

#Region "RetirementStateInfo from server"


    Private Shared _getRetirementStateInfo As RetirementStateInfo

#End Region

#Region "DMasterPERS Table"
    Private Shared _GetDMasterPERSResult As DMasterPERS
    Private Shared _GetDMasterPERSResults() As DMasterPERS
    Public Shared _GetDMasterPERSResultErrorMsg As String

    Public Shared _UpdateDMasterPERSResultErrorMsg As String
#End Region

#Region "DPERSIDXREF Table"
    Private Shared _GetDPERSIDXREFResult As DPERSIDXREF
    Public Shared _GetDPERSIDXREFResultErrorMsg As String

    Public Shared _UpdateDPERSIDXREFResultErrorMsg As String
#End Region

#Region "GetDPERSIDXREFByXref"
    Private Shared _GetDPERSIDXREFResultByXref As DPERSIDXREF
    Public Shared _GetDPERSIDXREFResultByXrefErrorMsg As String

#End Region

#Region "DSTRSIDXREF Table"
    Private Shared _GetDSTRSIDXREFResult As DSTRSIDXREF
    Public Shared _GetDSTRSIDXREFResultErrorMsg As String

    Public Shared _UpdateDSTRSIDXREFResultErrorMsg As String
#End Region
#Region "GetDSTRSIDXREFByXref"
    Private Shared _GetDSTRSIDXREFResultByXref As DSTRSIDXREF
    Public Shared _GetDSTRSIDXREFResultByXrefErrorMsg As String

#End Region

#Region "DPERSAPPT Table"
    Private Shared _GetDPERSAPPTResults() As DPERSAPPT

    Private Shared _GetDPERSAPPTResult As DPERSAPPT
    Public Shared _GetDPERSAPPTResultErrorMsg As String

    Public Shared _UpdateDPERSAPPTResultErrorMsg As String
#End Region

#Region "PERSXML Table"
    Private Shared _GetPERSXMLResult As PERSXML
    Private Shared _GetPERSXMLResults() As PERSXML
    Public Shared _GetPERSXMLResultErrorMsg As String
    Private Shared _GetPERSXMLDownloadResult As String
    Public Shared _GetPERSXMLDownloadResultErrorMsg As String

#End Region

#Region "PPERSCAPDLXML Table"
    Private Shared _GetPPERSCAPDLXMLResult As PPERSCAPDLXML
    Private Shared _GetPPERSCAPDLXMLResults() As PPERSCAPDLXML
    Public Shared _GetPPERSCAPDLXMLResultErrorMsg As String
    Private Shared _GetPPERSCAPDLXMLDownloadResult As String
    Public Shared _GetPPERSCAPDLXMLDownloadResultErrorMsg As String

#End Region

#Region "CommentType Table"
    Private Shared _GetCommentTypeResult As CommentType
    Private Shared _GetCommentTypeResults() As CommentType
    Public Shared _GetCommentTypeResultErrorMsg As String
#End Region

#Region "RetAC table records from server"
    Private Shared _GetRetACResult As RetAC
    Private Shared _GetRetACResults() As RetAC
    Public Shared _GetRetACResultErrorMsg As String
#End Region

#Region "RCAControl Table"
    Private Shared _GetRCAControlResult As RCAControl
    Public Shared _GetRCAControlResultErrorMsg As String

    Private Shared _UpdateRCAControlResult As Boolean
    Public Shared _UpdateRCAControlResultErrorMsg As String
#End Region

#Region "RCAComments Table"
    Private Shared _GetRCACommentsResult As RCAComments
    Public Shared _GetRCACommentsResultErrorMsg As String

    Private Shared _UpdateRCACommentsResult As Boolean
    Private Shared _GetRetirementSubstituesResult As RetirementSubstitues
    Public Shared _GetRetirementSubstituesResultErrorMsg As String

    Private Shared _UpdateRetirementSubstituesResult As Boolean
    Public Shared _UpdateRetirementSubstituesResultErrorMsg As String
#End Region

#Region "M_RCA_PSEUDOCODE Table"
    Private Shared _GetM_RCA_PSEUDOCODEResult As M_RCA_PSEUDOCODE
    Private Shared _GetM_RCA_PSEUDOCODEResults() As M_RCA_PSEUDOCODE
    Public Shared _GetM_RCA_PSEUDOCODEResultErrorMsg As String

#End Region

#Region "StatDedProfile record from server"

#Region "StatDedProfile Table"
    Private Shared _GetStatDedProfileResult As StatDedProfile
    Private Shared _GetStatDedProfileResults() As StatDedProfile
    Public Shared _GetStatDedProfileResultErrorMsg As String
    Private Shared _GetStatDedProfileResultServerDataType As String
#End Region

#End Region

    ''' <summary>
    ''' Checked by each lookup call; while it is False, SetupMetaData runs before the request is
    ''' built.
    ''' </summary>
    Private Shared _booMetaDataSetup As Boolean = False
    Private Shared _holdDBError As String = ""
    Private Shared _hadDBError As Boolean = False

    ''' <summary>
    ''' Filled by ProcessSoftwareDateReturn and read by GetSoftwareDate after its wait loop ends.
    ''' They are not cleared before a new request, so a reply that parses nothing leaves the
    ''' previous values in place.
    ''' </summary>
    Public Shared _GetSoftwareDateFYResult As String = ""
    Public Shared _GetSoftwareDateResult As Date = New Date

    Public Shared _GetSoftwareFYBeginDateResult As Date = New Date
    Public Shared _GetSoftwareFYEndDateResult As Date = New Date

    Private Shared _GetEIDCodeTableResult As EIDCodeValueTable

#End Region

    ''' <summary>
    ''' Private constructor so the class is never instantiated; every member shown is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Returns the software date for a fiscal year by sending command 12/24 and blocking until the
    ''' reply is processed. If another request is already in flight, it returns
    ''' modGlobal._SoftwareDate without contacting the server.
    ''' </summary>
    Public Shared Function GetSoftwareDate(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal FiscalYear As String) As Date
        Dim softwareDate As Date
        If _IsProcessing Then
            softwareDate = modGlobal._SoftwareDate
        Else
            ' Reduces FiscalYear to a two-character year code. Non-numeric or empty input falls
            ' back to the user's year, "7" becomes "07", "24" stays as it is, and "2024" gives
            ' Mid("2024", 3, 2) = "24", its last two characters. Lengths are measured on the
            ' untrimmed string, so " 7" passes through as a two-character code.
            Dim yearCode As String = ""
            If Not IsNumeric(Trim(FiscalYear)) Then
                yearCode = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear
            ElseIf FiscalYear.Length = 1 Then
                yearCode = "0" & FiscalYear
            ElseIf FiscalYear.Length = 2 Then
                yearCode = FiscalYear
            ElseIf FiscalYear.Length > 2 Then
                yearCode = Mid(FiscalYear, FiscalYear.Length - 1, 2)
            End If
            ' Records are cached and the cache is emptied so the handler reads Records(0) from
            ' this reply only. Status display stays on for this call, unlike the lookups.
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = False
            ' Removing before adding keeps a single subscription even if an earlier call left the
            ' handler attached, so the reply is processed once.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSoftwareDateReturn
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSoftwareDateReturn
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            ' Task HRE/HRPPMN/GENERAL with command 12 and option 24 must match the string the
            ' handler compares against; the year code travels as the command's data.
            SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            Dim commandInfo As New ServerCommandInfo(SearchSocket.TaskInfo, "12", "24", "00", "N", yearCode)
            _IsProcessing = True
            With SearchSocket
                .CommandInfo = commandInfo
                .SendCommand(.TaskInfo, .CommandInfo)
            End With
            ' DoEvents keeps the UI message loop running so the socket callback can raise its
            ' events; the loop only ends once _IsProcessing is cleared.
            Do While _IsProcessing
                Application.DoEvents()
            Loop
            ' Only a reply for the user's own year updates the global software dates; dates for
            ' other years go back to the caller without touching modGlobal.
            If yearCode = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear Then
                modGlobal._SoftwareDate = _GetSoftwareDateResult
                modGlobal._SoftwareFYBeginDate = _GetSoftwareFYBeginDateResult
                modGlobal._SoftwareFYEndDate = _GetSoftwareFYEndDateResult
            End If
            softwareDate = _GetSoftwareDateResult
        End If
        Return softwareDate
    End Function

    ''' <summary>
    ''' Parses the software date reply. The Finally block unsubscribes both handlers and clears
    ''' _IsProcessing, so the wait in GetSoftwareDate ends whether the record is parsed, rejected as
    ''' short, or an exception is swallowed.
    ''' </summary>
    Private Shared Sub ProcessSoftwareDateReturn(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim expectedCommand As String = "HRE.HRPPMN.GENERAL.12.24"
        Try
            ' Joins the trimmed header fields as App.Module.Task.Cmd.Option, for example
            ' HRE.HRPPMN.GENERAL.12.24, and compares the result with this command.
            If expectedCommand <> Trim(MH.strTask_App) & "." & Trim(MH.strTask_Module) & "." & Trim(MH.strTask_Task) & "." & Trim(MH.strCmd) & "." & Trim(MH.strOption) Then
                Exit Sub
            End If
            Select Case MH.strStatus
                Case STR_03
                    Dim record As String = EntryPoint._SCB.Records(0)
                    ' The record needs 26 characters: a 2-character fiscal year code, then three
                    ' CCYYMMDD dates at positions 3, 11 and 19 (software date, fiscal year begin,
                    ' fiscal year end). A missing or shorter record leaves the results untouched.
                    If record Is Nothing OrElse record.Length < 26 Then
                        Exit Sub
                    End If
                    _GetSoftwareDateFYResult = Mid(record, 1, 2)
                    _GetSoftwareDateResult = modGlobal.getDateFromCCYYMMDDString(Mid(record, 3, 8))
                    _GetSoftwareFYBeginDateResult = modGlobal.getDateFromCCYYMMDDString(Mid(record, 11, 8))
                    _GetSoftwareFYEndDateResult = modGlobal.getDateFromCCYYMMDDString(Mid(record, 19, 8))
                ' Status 04 parses nothing, so the caller receives whatever dates the previous
                ' request stored.
                Case STR_04
            End Select
        Catch ex As Exception
        Finally
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessSoftwareDateReturn
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsProcessing = False
        End Try
    End Sub

    ''' <summary>
    ''' Fetches job code records for a district, with an optional job code in the search key,
    ''' through command 12/12 on HRE/HRMFMN2/GENERAL. It blocks until ProcessJobCodeRecord fills
    ''' modGlobal._JobCodes, which is returned.
    ''' </summary>
    Friend Shared Function GetJobCodeRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal District As String, Optional ByVal JobCode As String = "") As PERPAY.M_JOB_CODE()
        If Not _booMetaDataSetup Then
            SetupMetaData(SearchSocket)
        End If
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        ' Status messages are suppressed for lookups. The result is reset to one default element,
        ' so an empty or failed reply still returns an array of length one.
        EntryPoint._SCB.SuppressStatus = True
        modGlobal._JobCodes = New PERPAY.M_JOB_CODE(0) {}
        Dim searchKey As String = ""
        Dim taskInfo As ServerTaskInfo
        Try
            ' The search key is 8 characters: the district zero-padded to 2 in positions 1-2 and
            ' the job code in 3-8. District "5" with JobCode "TCH" gives "05TCH   ". The Mid
            ' statement copies at most the stated length, so longer values are cut off rather than
            ' widening the key.
            searchKey = searchKey.PadRight(8, " "c)
            Mid(searchKey, 1, 2) = District.PadLeft(2, "0"c)
            If JobCode.Trim() <> "" Then
                Mid(searchKey, 3, 6) = JobCode
            End If
        Catch ex As Exception
        End Try
        ' Records the padded district alongside the job code results in modGlobal.
        modGlobal._JobCodeDist = District.PadLeft(2, "0"c)
        ' Handlers are added without a prior RemoveHandler; ProcessJobCodeRecord removes both once
        ' a 12/12 reply arrives.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessJobCodeRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        taskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "12", "12", "00", "N", searchKey))
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return modGlobal._JobCodes
    End Function

    ''' <summary>
    ''' Converts a 12/12 reply into M_JOB_CODE records. Replies with other command or option codes
    ''' are ignored and leave the wait running. The match does not check the task module, unlike
    ''' ProcessLocationRecord.
    ''' </summary>
    Private Shared Sub ProcessJobCodeRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "12" And MH.strOption = "12" Then
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessJobCodeRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Dim records As String() = EntryPoint._SCB.Records
            ' An empty cache (first slot Nothing) ends the request with a single default record
            ' rather than an empty array.
            If records(LBound(records, 1)) Is Nothing Then
                modGlobal._JobCodes = New PERPAY.M_JOB_CODE(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            ' SplitRecords divides the cached blocks into one string per record, using the record
            ' size the server reported in the header.
            Dim splitRecs As String() = SplitRecords(records, CInt(MH.strRec_Size), False)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        ' Each record is cut to the width M_JOB_CODE expects for the server's data
                        ' type before FromString decodes it. The array is sized UBound + 1, so
                        ' each split record gets one slot; for example, 3 records fill indexes 0
                        ' to 2.
                        Dim recSize As Integer = PERPAY.M_JOB_CODE.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        modGlobal._JobCodes = New PERPAY.M_JOB_CODE(UBound(splitRecs, 1)) {}
                        For i As Integer = 0 To UBound(splitRecs, 1)
                            Dim jobCodeRec As PERPAY.M_JOB_CODE = Nothing
                            jobCodeRec = jobCodeRec.FromString(Mid(splitRecs(i), 1, recSize), EntryPoint._MySocketProxy.ServerDataType)
                            modGlobal._JobCodes(i) = jobCodeRec
                        Next
                    ' Status 04 and any exception reset the result to the one-element default.
                    ' Status 05 and unlisted statuses keep the default already set in
                    ' GetJobCodeRecords.
                    Case STR_04
                        modGlobal._JobCodes = New PERPAY.M_JOB_CODE(0) {}
                    Case "05"
                End Select
                _LastMessageHeader = MH
            Catch ex As Exception
                modGlobal._JobCodes = New PERPAY.M_JOB_CODE(0) {}
            End Try
            ' Cleared only inside the matching branch, so an unrelated reply never releases the
            ' wait in GetJobCodeRecords.
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as GetJobCodeRecords for job categories, using option 13 and
    ''' ProcessJobCategoryRecord to fill modGlobal._JobCategories.
    ''' </summary>
    Friend Shared Function GetJobCategoryRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal District As String, Optional ByVal JobCategory As String = "") As PERPAY.M_JOB_CAT()
        If Not _booMetaDataSetup Then
            SetupMetaData(SearchSocket)
        End If
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        modGlobal._JobCategories = New PERPAY.M_JOB_CAT(0) {}
        Dim searchKey As String = ""
        Dim taskInfo As ServerTaskInfo
        Try
            ' The key holds the district, zero-padded to 2, in positions 1-2 and a category of up
            ' to 4 characters in 3-6, leaving 7-8 blank. District "12" with category "AB" gives
            ' "12AB    ".
            searchKey = searchKey.PadRight(8, " "c)
            Mid(searchKey, 1, 2) = District.PadLeft(2, "0"c)
            If JobCategory.Trim() <> "" Then
                Mid(searchKey, 3, 4) = JobCategory
            End If
        Catch ex As Exception
        End Try
        modGlobal._JobCatDist = District.PadLeft(2, "0"c)
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessJobCategoryRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        taskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "12", "13", "00", "N", searchKey))
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return modGlobal._JobCategories
    End Function

    ''' <summary>
    ''' Parses a 12/13 reply into M_JOB_CAT records, with the same empty, 04, 05 and exception
    ''' handling as ProcessJobCodeRecord.
    ''' </summary>
    Private Shared Sub ProcessJobCategoryRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "12" And MH.strOption = "13" Then
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessJobCategoryRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Dim records As String() = EntryPoint._SCB.Records
            If records(LBound(records, 1)) Is Nothing Then
                modGlobal._JobCategories = New PERPAY.M_JOB_CAT(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            Dim splitRecs As String() = SplitRecords(records, CInt(MH.strRec_Size), False)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        ' The decoding width comes from M_JOB_CAT.GetSize for the current server
                        ' data type, not from the header's record size.
                        Dim recSize As Integer = PERPAY.M_JOB_CAT.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        modGlobal._JobCategories = New PERPAY.M_JOB_CAT(UBound(splitRecs, 1)) {}
                        For i As Integer = 0 To UBound(splitRecs, 1)
                            Dim jobCatRec As PERPAY.M_JOB_CAT = Nothing
                            jobCatRec = jobCatRec.FromString(Mid(splitRecs(i), 1, recSize), EntryPoint._MySocketProxy.ServerDataType)
                            modGlobal._JobCategories(i) = jobCatRec
                        Next
                    Case STR_04
                        modGlobal._JobCategories = New PERPAY.M_JOB_CAT(0) {}
                    Case "05"
                End Select
                _LastMessageHeader = MH
            Catch ex As Exception
                modGlobal._JobCategories = New PERPAY.M_JOB_CAT(0) {}
            End Try
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up locations for a district through option 14, and ProcessLocationRecord fills
    ''' modGlobal._Locations. The key layout matches the category lookup, with a location of up to 4
    ''' characters in positions 3-6.
    ''' </summary>
    Friend Shared Function GetLocationRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal District As String, Optional ByVal Location As String = "") As PERPAY.LOCATION()
        If Not _booMetaDataSetup Then
            SetupMetaData(SearchSocket)
        End If
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        modGlobal._Locations = New PERPAY.LOCATION(0) {}
        Dim searchKey As String = ""
        Dim taskInfo As ServerTaskInfo
        Try
            searchKey = searchKey.PadRight(8, " "c)
            Mid(searchKey, 1, 2) = District.PadLeft(2, "0"c)
            If Location.Trim() <> "" Then
                Mid(searchKey, 3, 4) = Location
            End If
        Catch ex As Exception
        End Try
        modGlobal._LocationDist = District.PadLeft(2, "0"c)
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        taskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "12", "14", "00", "N", searchKey))
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return modGlobal._Locations
    End Function

    Private Shared Sub ProcessLocationRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Unlike the job code and category handlers, this match also requires the HRMFMN2 module,
        ' so a 12/14 reply from another module is ignored.
        If MH.strTask_Module = "HRMFMN2" And MH.strCmd = "12" And MH.strOption = "14" Then
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessLocationRecord
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            Dim records As String() = EntryPoint._SCB.Records
            If records(LBound(records, 1)) Is Nothing Then
                modGlobal._Locations = New PERPAY.LOCATION(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            Dim splitRecs As String() = SplitRecords(records, CInt(MH.strRec_Size), False)
            Try
                Select Case MH.strStatus
                    Case STR_03
                        Dim recSize As Integer = PERPAY.LOCATION.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        ' Sized from the split records, so a single-record reply yields one
                        ' element at index 0.
                        modGlobal._Locations = New PERPAY.LOCATION(UBound(splitRecs, 1)) {}
                        For i As Integer = 0 To UBound(splitRecs, 1)
                            Dim locationRec As PERPAY.LOCATION = Nothing
                            locationRec = locationRec.FromString(Mid(splitRecs(i), 1, recSize), EntryPoint._MySocketProxy.ServerDataType)
                            modGlobal._Locations(i) = locationRec
                        Next
                    Case STR_04
                        modGlobal._Locations = New PERPAY.LOCATION(0) {}
                    Case "05"
                End Select
                _LastMessageHeader = MH
            Catch ex As Exception
                modGlobal._Locations = New PERPAY.LOCATION(0) {}
            End Try
            _IsProcessing = False
        End If
    End Sub

    ''' <summary>
    ''' Requests the work calendar for a district and year with command 12/19. After the wait it
    ''' returns modGlobal._WorkCalendar, which stays a one-element default array unless the reply
    ''' handler replaces it.
    ''' </summary>
    Friend Shared Function GetWorkCalendarRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy, ByVal District As String, ByVal Year As String) As PERPAY.D_CALENDAR()
        If Not _booMetaDataSetup Then
            SetupMetaData(SearchSocket)
        End If
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        modGlobal._WorkCalendar = New PERPAY.D_CALENDAR(0) {}
        Dim searchKey As String = ""
        Dim taskInfo As ServerTaskInfo
        Try
            ' The key is 11 characters: the district zero-padded to 3 in positions 1-3, a
            ' 4-character year in 4-7, and blanks in 8-11. District "7" becomes "007" followed by
            ' the year and four spaces.
            searchKey = searchKey.PadRight(11, " "c)
            Mid(searchKey, 1, 3) = District.PadLeft(3, "0"c)
            Mid(searchKey, 4, 4) = Year
        Catch ex As Exception
        End Try
        ' Unlike the other lookups, the district is stored exactly as passed, without zero
        ' padding, together with the year.
        modGlobal._WorkCalDist = District
        modGlobal._WorkCalYear = Year
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessWorkCalendarRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        taskInfo = New ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        SearchSocket.SendCommand(taskInfo, New ServerCommandInfo(taskInfo, "12", "19", "00", "N", searchKey))
        Do While _IsProcessing
            Application.DoEvents()
        Loop
        Return modGlobal._WorkCalendar
    End Function

End Class

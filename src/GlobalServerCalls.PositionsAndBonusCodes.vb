' Fetches lookup tables from a server through a socket proxy: positions, experience types, PC
' bonus codes, bonus codes and linked pay schedules, plus a handler that turns a work calendar
' reply into records. Each Get function resets the shared callback object _SCB, builds a
' fixed-width search string, attaches the matching Process handler with HandleTimeout, sends a
' command, and pumps Application.DoEvents until _IsProcessing turns False. The Process handler
' matches the reply's command and option, detaches itself, splits the cached reply into records,
' parses them into a typed array held in a shared field, and clears _IsProcessing so the waiting
' Get function can return that field. Every request uses the same _SCB cache, _IsProcessing flag
' and _LastMessageHeader, so two requests running at once would read and reset each other's state.
Imports TELTANORSystem.Databases
Partial Public NotInheritable Class GlobalServerCalls
#Region " Private Class Variables "

#End Region
#Region " Private Class Methods "

    '****************************************************************************
    '**************************** PROCESS WORK CALENDAR RECORDS*****************************
    '****************************************************************************
    Private Shared Sub ProcessWorkCalendarRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Handles the reply to command "12" option "19" and fills the shared _WorkCalendar array,
        ' following the same steps as the other Process handlers in this class.
        Dim RCD As TELTANORSystem.Databases.PERPAY.D_CALENDAR
        Dim BufferLength As Integer = Nothing
        Dim A() As String
        Dim B() As String

        ' Replies with any other command or option are ignored here. The handlers stay attached
        ' and _IsProcessing is not changed, so the caller's wait loop keeps running.
        If MH.strCmd = "12" And MH.strOption = "19" Then
            ' Detaching at once makes this handler run once per request. Any code that starts a
            ' new request must attach it again.
            RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessWorkCalendarRecord)
            RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
            A = _SCB.Records
            ' An empty cache shows up as a Nothing first element. The result is then a one-element
            ' array holding a default D_CALENDAR, not a zero-length array. _LastMessageHeader is
            ' left unchanged on this path.
            If A(LBound(A)) Is Nothing Then
                _WorkCalendar = New TELTANORSystem.Databases.PERPAY.D_CALENDAR(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            ' SplitRecords turns the cached chunks into one string per record, sized by the record
            ' size carried in the reply header.
            B = SplitRecords(A, MH.strRec_Size, False)
            Try
                ' Status STR_03 parses the records and STR_04 resets to one default element. "05",
                ' or any other status, leaves _WorkCalendar as it was before this reply.
                Select Case MH.strStatus
                    Case GlobalServerCalls.STR_03
                        ' Only the first GetSize characters of each record are parsed. For
                        ' example, if the header's record size is 40 and GetSize returns 32,
                        ' characters 33 to 40 of each record are ignored.
                        BufferLength = TELTANORSystem.Databases.PERPAY.D_CALENDAR.GetSize(_MySocketProxy.ServerDataType)
                        ' One slot per split record: three records give UBound 2 and indices 0 to
                        ' 2.
                        ReDim _WorkCalendar(UBound(B))
                        For X As Integer = 0 To UBound(B)
                            RCD = New TELTANORSystem.Databases.PERPAY.D_CALENDAR
                            ' FromString returns the filled record. The instance created on the
                            ' line above only serves as the object the call is made on.
                            RCD = RCD.FromString(Mid(B(X), 1, BufferLength), _MySocketProxy.ServerDataType)
                            _WorkCalendar(X) = RCD
                        Next X

                    Case GlobalServerCalls.STR_04

                        ReDim _WorkCalendar(0)

                    Case "05"

                End Select

                ' The header is kept only when the Select finishes without an exception.
                _LastMessageHeader = MH

            Catch ex As Exception
                ' A parse failure leaves one default element instead of a partial array.
                ' _IsProcessing is still cleared below, so the caller is never left waiting after
                ' an error.
                ReDim _WorkCalendar(0)

            End Try
            ' Clearing the shared flag is what lets the caller's DoEvents loop exit.
            _IsProcessing = False

        End If

    End Sub
#End Region
#Region " Private Class Functions and Subroutines "

#End Region
#Region " Protected static Class Variables "

#End Region
#Region " Private Class Variables "

#End Region
#Region " Public Class Properties "

    ''' <summary>
    ''' Returns the position records for a district and year, optionally narrowed to one position,
    ''' by a send-and-wait exchange handled by ProcessPositionRecord.
    ''' </summary>
    Friend Shared Function GetPositionRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                              ByVal District As String,
                                              ByVal Year As String,
                                              Optional ByVal Position As String = "") As TELTANORSystem.Databases.PERPAY.D_PC_POSITION()

        Dim SearchData As String
        Dim opErrInfo As String
        Dim T0 As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

        ' SetupMetaData runs two send-and-wait exchanges of its own on the same _SCB and
        ' _IsProcessing. It has to finish before this function sets up _SCB for its own request,
        ' which is why it comes first.
        If Not _booMetaDataSetup Then
            opErrInfo = SetupMetaData(SearchSocket)
        End If

        ' Switch the shared callback to record caching and clear anything left from an earlier
        ' reply, so SplitRecords sees only this request's data.
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ' Pre-sizing to one element means a "05" status, which leaves the array untouched, returns
        ' a single default record.
        ReDim _Positions(0)
        'Setup the switch
        SearchData = ""
        ' Layout is 8 characters, or 13 with a position in columns 8-13: district in columns 1-3
        ' and year in 4-7. For example, district
        ' "7" becomes "007", followed by the four year characters. The Mid statement writes no
        ' more than its length argument, so a district longer than 3 characters is cut to its
        ' first 3.
        Try
            SearchData = SearchData.PadRight(8, " ")
            Mid(SearchData, 1, 3) = District.PadLeft(3, "0")

            Mid(SearchData, 4, 4) = Year

            ' A blank position keeps the 8-character search. Otherwise the string grows to 13 and
            ' the position overwrites columns 8 to 13. Mid replaces only as many characters as the
            ' value has, so "ABC" fills columns 8 to 10 and 11 to 13 stay blank. A Year shorter
            ' than 4 characters likewise leaves trailing spaces.
            If Position.Trim <> "" Then
                SearchData = SearchData.PadRight(13, " ")
                Mid(SearchData, 8, 6) = Position
            End If

        Catch ex As Exception

        End Try

        ' The criteria of the latest position request are kept in shared fields for use after the
        ' call.
        _PositionDist = District
        _PositionYear = Year

        ' Handlers are attached before sending because the reply can be delivered as soon as the
        ' loop below starts pumping messages.
        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessPositionRecord)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        'Loop while recieving records
        _IsProcessing = True

        T0 = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        ' Option "15" here must match the option checked in ProcessPositionRecord, or the reply is
        ' ignored and the loop below never ends.
        SearchSocket.SendCommand(T0, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(T0, "12", "15", "00", "N", SearchData))
        ' DoEvents lets socket callbacks and UI events run on this thread while waiting. The loop
        ' has no exit of its own besides a handler setting _IsProcessing to False.
        While _IsProcessing
            Application.DoEvents()
        End While

        ' The caller receives the array reference. The next call's ReDim allocates a new array, so
        ' an earlier result is not overwritten.
        Return _Positions

    End Function

    '****************************************************************************
    '**************************** PROCESS POSITION RECORDS **********************
    '****************************************************************************
    Private Shared Sub ProcessPositionRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Parses the command "12" option "15" reply into _Positions, using the same status
        ' handling and fallbacks as the calendar handler.
        Dim RCD As TELTANORSystem.Databases.PERPAY.D_PC_POSITION
        Dim BufferLength As Integer = Nothing
        Dim A() As String
        Dim B() As String

        If MH.strCmd = "12" And MH.strOption = "15" Then
            RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessPositionRecord)
            RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
            A = _SCB.Records
            ' No cached data gives one default D_PC_POSITION, so callers cannot tell "no
            ' positions" from one blank record by length alone.
            If A(LBound(A)) Is Nothing Then
                _Positions = New TELTANORSystem.Databases.PERPAY.D_PC_POSITION(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            B = SplitRecords(A, MH.strRec_Size, False)
            Try
                Select Case MH.strStatus
                    Case GlobalServerCalls.STR_03
                        ' Each record is truncated to the size D_PC_POSITION reports for the
                        ' proxy's ServerDataType before FromString parses it.
                        BufferLength = TELTANORSystem.Databases.PERPAY.D_PC_POSITION.GetSize(_MySocketProxy.ServerDataType)
                        ReDim _Positions(UBound(B))
                        For X As Integer = 0 To UBound(B)
                            RCD = New TELTANORSystem.Databases.PERPAY.D_PC_POSITION
                            RCD = RCD.FromString(Mid(B(X), 1, BufferLength), _MySocketProxy.ServerDataType)
                            _Positions(X) = RCD
                        Next X

                    Case GlobalServerCalls.STR_04

                        ReDim _Positions(0)

                    Case "05"

                End Select

                _LastMessageHeader = MH

            Catch ex As Exception
                ' On any parse exception the result falls back to one default element and
                ' _LastMessageHeader keeps its previous value.
                ReDim _Positions(0)

            End Try
            _IsProcessing = False

        End If

    End Sub
    ''' <summary>
    ''' Returns experience type records for a district, optionally narrowed to one type, through
    ''' ProcessExperienceRecord.
    ''' </summary>
    Friend Shared Function GetExperienceRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                                ByVal District As String,
                                                Optional ByVal ExpType As String = "") As TELTANORSystem.Databases.PERPAY.M_EXP_TYPE()

        Dim SearchData As String
        Dim opErrInfo As String
        Dim T0 As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

        If Not _booMetaDataSetup Then
            opErrInfo = SetupMetaData(SearchSocket)
        End If

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ReDim _Experience(0)


        'Setup the switch
        SearchData = ""
        Try
            ' Layout is 5 characters: the district zero-padded in columns 1 to 3 and the type in 4
            ' to 5. For example, district "12" with type "A" gives "012A " and a blank type gives
            ' "012  ".
            SearchData = SearchData.PadRight(5, " ")
            Mid(SearchData, 1, 3) = District.PadLeft(3, "0")
            If ExpType.Trim <> "" Then Mid(SearchData, 4, 2) = ExpType

        Catch ex As Exception

        End Try
        ' Only the district is recorded, since this search has no year.
        _ExperienceDist = District
        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessExperienceRecord)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        'Loop while recieving records
        _IsProcessing = True

        T0 = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        ' Option "09" pairs with the check in ProcessExperienceRecord.
        SearchSocket.SendCommand(T0, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(T0, "12", "09", "00", "N", SearchData))
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _Experience

    End Function

    '****************************************************************************
    '**************************** PROCESS EXPERIENCE RECORDS ********************
    '****************************************************************************
    Private Shared Sub ProcessExperienceRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Parses the command "12" option "09" reply into _Experience, one M_EXP_TYPE per record.
        Dim RCD As TELTANORSystem.Databases.PERPAY.M_EXP_TYPE
        Dim BufferLength As Integer = Nothing
        Dim A() As String
        Dim B() As String

        If MH.strCmd = "12" And MH.strOption = "09" Then
            RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessExperienceRecord)
            RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
            A = _SCB.Records
            ' An empty reply still yields a one-element array, matching the other handlers.
            If A(LBound(A)) Is Nothing Then
                _Experience = New TELTANORSystem.Databases.PERPAY.M_EXP_TYPE(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            B = SplitRecords(A, MH.strRec_Size, False)
            Try
                Select Case MH.strStatus
                    Case GlobalServerCalls.STR_03
                        BufferLength = TELTANORSystem.Databases.PERPAY.M_EXP_TYPE.GetSize(_MySocketProxy.ServerDataType)
                        ReDim _Experience(UBound(B))
                        For X As Integer = 0 To UBound(B)
                            RCD = New TELTANORSystem.Databases.PERPAY.M_EXP_TYPE
                            RCD = RCD.FromString(Mid(B(X), 1, BufferLength), _MySocketProxy.ServerDataType)
                            _Experience(X) = RCD
                        Next X

                    Case GlobalServerCalls.STR_04

                        ReDim _Experience(0)

                    Case "05"

                End Select

                _LastMessageHeader = MH

            Catch ex As Exception
                ' A parse failure discards any records already filled and leaves a single default
                ' element.
                ReDim _Experience(0)

            End Try
            _IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Returns PC bonus code records for a district and year through ProcessPCBonusCodeRecord.
    ''' </summary>
    Friend Shared Function GetPCBonusCodeRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                                 ByVal District As String,
                                                 ByVal Year As String) As TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE()

        Dim SearchData As String
        Dim opErrInfo As String
        Dim T0 As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

        If Not _booMetaDataSetup Then
            opErrInfo = SetupMetaData(SearchSocket)
        End If

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ReDim _PCBonusCode(0)

        'Setup the switch
        SearchData = ""
        Try
            ' Layout is 4 characters, with the district in columns 1 to 2 and the year in 3 to 4.
            ' Mid keeps only 2 characters of each, so district "7" with year "2024" gives "0720",
            ' and a 3-digit district loses its last digit.
            SearchData = SearchData.PadRight(4, " ")
            Mid(SearchData, 1, 2) = District.PadLeft(2, "0")
            Mid(SearchData, 3, 2) = Year

        Catch ex As Exception

        End Try
        _PCBonusCodeDist = District
        _PCBonusCodeYear = Year
        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessPCBonusCodeRecord)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        'Loop while recieving records
        _IsProcessing = True

        T0 = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMN2", "GENERAL")
        ' Option "06" pairs with the check in ProcessPCBonusCodeRecord.
        SearchSocket.SendCommand(T0, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(T0, "12", "06", "00", "N", SearchData))
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _PCBonusCode

    End Function

    '****************************************************************************
    '**************************** PROCESS PC BONUS CODE RECORDS *****************
    '****************************************************************************
    Private Shared Sub ProcessPCBonusCodeRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Parses the command "12" option "06" reply into _PCBonusCode, one M_PC_BONUS_CODE per
        ' record.
        Dim RCD As TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE
        Dim BufferLength As Integer = Nothing
        Dim A() As String
        Dim B() As String

        If MH.strCmd = "12" And MH.strOption = "06" Then
            RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessPCBonusCodeRecord)
            RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
            A = _SCB.Records
            If A(LBound(A)) Is Nothing Then
                _PCBonusCode = New TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            B = SplitRecords(A, MH.strRec_Size, False)
            Try
                Select Case MH.strStatus
                    Case GlobalServerCalls.STR_03
                        ' The record width comes from M_PC_BONUS_CODE for the current server data
                        ' type, not from the header's record size.
                        BufferLength = TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE.GetSize(_MySocketProxy.ServerDataType)
                        ReDim _PCBonusCode(UBound(B))
                        For X As Integer = 0 To UBound(B)
                            RCD = New TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE
                            RCD = RCD.FromString(Mid(B(X), 1, BufferLength), _MySocketProxy.ServerDataType)
                            _PCBonusCode(X) = RCD
                        Next X

                    Case GlobalServerCalls.STR_04

                        ReDim _PCBonusCode(0)

                    Case "05"

                End Select

                _LastMessageHeader = MH

            Catch ex As Exception
                ' The fallback on exception is one default record, the same as the STR_04 status.
                ReDim _PCBonusCode(0)

            End Try
            _IsProcessing = False

        End If

    End Sub
    ''' <summary>
    ''' Returns bonus code records for a district and year. The search string matches the PC bonus
    ''' code layout, but the request uses a different task name and option STR_26.
    ''' </summary>
    Friend Shared Function GetBonusCodeRecords(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                                   ByVal District As String,
                                                   ByVal Year As String) As TELTANORSystem.Databases.PERPAY.M_BONUS_CODE()

        Dim SearchData As String
        Dim opErrInfo As String
        Dim T0 As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

        If Not _booMetaDataSetup Then
            opErrInfo = SetupMetaData(SearchSocket)
        End If

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        ReDim _BonusCode(0)

        'Setup the switch
        SearchData = ""
        Try
            ' Same 4-character layout: a 2-digit zero-padded district followed by the first 2
            ' characters of Year.
            SearchData = SearchData.PadRight(4, " ")
            Mid(SearchData, 1, 2) = District.PadLeft(2, "0")
            Mid(SearchData, 3, 2) = Year

        Catch ex As Exception

        End Try
        _BonusCodeDist = District
        _BonusCodeYear = Year
        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessBonusCodeRecord)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        'Loop while recieving records
        _IsProcessing = True

        ' This request goes to task "HRMFMNT", while the position, experience and PC bonus
        ' requests use "HRMFMN2".
        T0 = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMNT", "GENERAL")
        ' STR_26 is the option that ProcessBonusCodeRecord checks for, so the two must stay the
        ' same value.
        SearchSocket.SendCommand(T0, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(T0, "12", STR_26, "00", "N", SearchData))
        While _IsProcessing
            Application.DoEvents()
        End While

        Return _BonusCode

    End Function

    '****************************************************************************
    '**************************** PROCESS BONUS CODE RECORDS ********************
    '****************************************************************************
    Private Shared Sub ProcessBonusCodeRecord(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Parses the command "12" option STR_26 reply into _BonusCode, one M_BONUS_CODE per
        ' record.
        Dim RCD As TELTANORSystem.Databases.PERPAY.M_BONUS_CODE
        Dim BufferLength As Integer = Nothing
        Dim A() As String
        Dim B() As String

        If MH.strCmd = "12" And MH.strOption = GlobalServerCalls.STR_26 Then
            RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessBonusCodeRecord)
            RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
            A = _SCB.Records
            If A(LBound(A)) Is Nothing Then
                _BonusCode = New TELTANORSystem.Databases.PERPAY.M_BONUS_CODE(0) {}
                _IsProcessing = False
                Exit Sub
            End If
            B = SplitRecords(A, MH.strRec_Size, False)
            Try
                Select Case MH.strStatus
                    Case GlobalServerCalls.STR_03
                        BufferLength = TELTANORSystem.Databases.PERPAY.M_BONUS_CODE.GetSize(_MySocketProxy.ServerDataType)
                        ' The array is resized to the number of split records before parsing, so
                        ' an exception partway leaves it to the Catch to reset.
                        ReDim _BonusCode(UBound(B))
                        For X As Integer = 0 To UBound(B)
                            RCD = New TELTANORSystem.Databases.PERPAY.M_BONUS_CODE
                            RCD = RCD.FromString(Mid(B(X), 1, BufferLength), _MySocketProxy.ServerDataType)
                            _BonusCode(X) = RCD
                        Next X

                    Case GlobalServerCalls.STR_04

                        ReDim _BonusCode(0)

                    Case "05"

                End Select

                _LastMessageHeader = MH

            Catch ex As Exception
                ReDim _BonusCode(0)

            End Try
            _IsProcessing = False

        End If

    End Sub

    ''' <summary>
    ''' Runs two exchanges one after the other, command "02" then command STR_03, both with option
    ''' "01". It marks metadata as set up only after both waits end, and it returns "" on every
    ''' path.
    ''' </summary>
    Private Shared Function SetupMetaData(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy) As String


        'Reset the record cache
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        ' The cache is reset before each exchange, so records from the metadata replies never
        ' reach the caller's request.
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' ProcessMetaData removes itself on each reply, so it has to be attached again for the
        ' second exchange.
        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessMetaData)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        'Loop while receiving records
        _IsProcessing = True

        ' The same task info is reused for both metadata commands.
        Dim T0 As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRMFMNT", "GENERAL")
        Dim C0 As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(T0, "02", "01", "00", "N", "")
        SearchSocket.SendCommand(T0, C0)
        While _IsProcessing
            Windows.Forms.Application.DoEvents()
        End While

        'Reset the record cache
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        ' Second attachment for the STR_03 exchange, needed because the first reply detached the
        ' handler.
        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessMetaData)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)

        'Loop while receiving records
        _IsProcessing = True

        SearchSocket.SendCommand(T0, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(T0, GlobalServerCalls.STR_03, "01", "00", "N", ""))
        While _IsProcessing
            Windows.Forms.Application.DoEvents()
        End While

        ' Set only after both exchanges, so an interrupted setup is attempted again by the next
        ' Get call.
        _booMetaDataSetup = True
        Return ""

    End Function

    '****************************************************************************
    '***************************************** PROCESS METADATA RECORDS *********
    '****************************************************************************
    Private Shared Sub ProcessMetaData(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' The reply header and records are not examined. The first receive to complete, whatever
        ' its command, detaches the handlers and ends the wait.
        RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessMetaData)
        RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
        _IsProcessing = False

    End Sub
    ''' <summary>
    ''' Requests pay schedules linked to the given parameters with command "12" option "13" and
    ''' returns whatever ProcessGetLinkedPaySchedules leaves in _GetLinkedPaySchedulesResult. It
    ''' does not call SetupMetaData.
    ''' </summary>
    Friend Shared Function GetLinkedPaySchedules(ByRef SearchSocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy,
                                                 ByVal parms As PAY_SCHEDULE_REQUEST_BUFFER,
                                                 ByRef opErrInfo As String) As PAY_SCHEDULE_RECORD()
        ' The request buffer's ToString output is sent unchanged as the search data, so its text
        ' format is the wire format.
        Dim str As String = parms.ToString

        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True

        AddHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessGetLinkedPaySchedules)
        AddHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
        ' Unlike the other requests, this one stores the task and command on the proxy itself, and
        ' they remain set on SearchSocket after the call returns.
        SearchSocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        Dim CmdInfo As New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "12", "13", "00", "N", str)
        'Loop while recieving records
        _IsProcessing = True
        ' Cleared before sending, so a reply that does not assign a result makes this function
        ' return Nothing.
        _GetLinkedPaySchedulesResult = Nothing
        With SearchSocket
            .CommandInfo = CmdInfo
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        While _IsProcessing
            Windows.Forms.Application.DoEvents()
        End While
        ' The handlers are removed after the wait as well as in the handler path. Each removal has
        ' its own Try so a failure in the first does not skip the second.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, New MySocketCallBack.NotifyReceiveCompleteEventHandler(AddressOf ProcessGetLinkedPaySchedules)
        Catch ex As Exception

        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, New MySocketCallBack.NotifyServerTimeoutEventHandler(AddressOf HandleTimeout)
        Catch ex As Exception

        End Try
        ' The value is read after both handlers are gone, so no later reply can change it through
        ' this handler.
        Return _GetLinkedPaySchedulesResult
    End Function
#End Region

End Class

' Fetches and updates retirement master and detail records through command 15 on the shared server
' socket, blocking the caller until the reply arrives. Each of the four request functions first
' waits for _IsProcessing to clear and points a shared field at the caller's data object. It then
' attaches a reply handler and HandleTimeout to EntryPoint._SCB, sends the command with an option
' code (03 and 04 for master, 01 and 02 for detail) and pumps Application.DoEvents until a handler
' clears the flag. The handlers fill the shared data object or set _hadDBError and _holdDBError,
' and the caller copies any error into holdData.DBError and returns True only when none was set.
' The nested RetMasterData and RetDetailData classes build the fixed-width key strings and update
' payloads sent with these commands.
Option Strict Off
Option Explicit On

Imports System
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
''' <summary>
''' All members are Shared, so every request goes through the same static fields, and the four
''' request functions are built for one reply being awaited at a time.
''' </summary>
Public NotInheritable Class ArizonaServerCalls
#Region "Common Variables"
    ''' <summary>
    ''' Set True just before a command is sent. A reply handler, HandleTimeout, or
    ''' UpdateRetDetailRecord's failed payload build sets it False, and each request function spins
    ''' on it both before starting and after sending.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    ''' <summary>
    ''' Each request points this at EntryPoint._MySocketProxy and sets TaskInfo and CommandInfo on
    ''' that shared proxy object before calling SendCommand.
    ''' </summary>
    Private Shared _mySocket As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
    Private Shared _numOfRecsReturned As Integer
    ''' <summary>
    ''' The master object the option 03 reply handler writes into; GetRetMasterRecord and
    ''' UpdateRetMasterRecord set it to the caller's holdData before sending.
    ''' </summary>
    Private Shared _holdRetMasterData As RetMasterData
    ''' <summary>
    ''' The detail object whose table the option 01 reply handler fills. RetDetailData.UpdateData
    ''' also reads its rows from here, so it must point at the right object before a detail update
    ''' is built.
    ''' </summary>
    Private Shared _holdRetDetailData As RetDetailData
    ''' <summary>
    ''' Error text for the current request, filled from the server's strInfo, from an exception
    ''' message or by HandleTimeout.
    ''' </summary>
    Private Shared _holdDBError As String = ""
    ''' <summary>
    ''' True when the current request failed. The request functions clear it before sending and turn
    ''' its negation into their return value.
    ''' </summary>
    Private Shared _hadDBError As Boolean = False
#End Region

#Region "Classes"
    ''' <summary>
    ''' Carries the master record plus the key fields used to fetch it. UpdateType chooses the
    ''' action letter sent with an update.
    ''' </summary>
    Public Class RetMasterData
        Public Enum TypeOfUpdate
            Add
            Change
        End Enum

        ''' <summary>
        ''' Replaced by the parsed server record on a successful fetch, and serialized as-is by
        ''' UpdateData for an update.
        ''' </summary>
        Public Record As New D_RET_AZ_MASTER
        Public DBError As String = ""
        Public District As String = ""
        Public SSN As String = ""
        'Advanced Action
        Public UpdateType As TypeOfUpdate = TypeOfUpdate.Change
        ''' <summary>
        ''' Builds the 32-character key sent with option 03: positions 1-3 hold the district
        ''' zero-padded, 4-12 the SSN zero-padded, and the rest stays blank. For example, District
        ''' "7" and SSN "12345678" give "007012345678" followed by 20 spaces. The Mid statement
        ''' overwrites in place and never grows the string, so longer values are cut to their field
        ''' width.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim retStr As String = Space(32)

            Mid(retStr, 1, 3) = District.PadLeft(3, "0"c)
            Mid(retStr, 4, 9) = SSN.PadLeft(9, "0"c)

            Return retStr
        End Function
        ''' <summary>
        ''' Returns the serialized Record followed by one action letter. UpdateType defaults to
        ''' Change, so "C" is sent unless the caller set Add.
        ''' </summary>
        Public Function UpdateData() As String
            Dim retStr As String = ""

            ' The layout comes from the proxy's ServerDataType, the same value the reply handler
            ' passes to FromString, so records read and written use one format.
            retStr = Record.AsString(EntryPoint._MySocketProxy.ServerDataType)

            'Server is doing first check, don't need for mult processor servers.
            'Must change update type so other processors can check when locking the record
            If UpdateType = TypeOfUpdate.Add Then
                retStr &= "A"
            Else
                retStr &= "C"
            End If

            Return retStr
        End Function
    End Class
    ''' <summary>
    ''' Carries the key for a detail fetch, the grid table of detail rows and the highest sequence
    ''' number seen, and builds the detail update payload.
    ''' </summary>
    Public Class RetDetailData
        Public DBError As String = ""
        Public District As String = ""
        Public SSN As String = ""
        Public Year As String = ""
        Public Payroll As String = ""
        Public PeriodEndDate As String = ""
        ''' <summary>
        ''' The constructor sets this to Nothing right after this initializer runs, so the table
        ''' exists only once GetRetDetailRecord has built one.
        ''' </summary>
        Public RetDetailTable As New DataTable("RetDetailTable")
        ''' <summary>
        ''' The largest AzrdSeqNo loaded into this object. GetRetDetailRecord does not reset it, so
        ''' it keeps the maximum across repeated loads into the same instance.
        ''' </summary>
        Public HighestSeqNum As Integer

        Public Sub New()
            RetDetailTable = Nothing
            HighestSeqNum = 0
        End Sub
        ''' <summary>
        ''' Builds the 32-character detail key sent with option 01. Positions 1-3 hold the district
        ''' and 4-12 the SSN, both zero-padded; 13-16 hold Year, 17-18 Payroll and 19-26
        ''' PeriodEndDate, all space-padded on the left, and 27-32 stay blank. For example, Year "9"
        ''' becomes "   9" and Payroll "3" becomes " 3".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim retStr As String = Space(32)

            Mid(retStr, 1, 3) = District.PadLeft(3, "0"c)
            Mid(retStr, 4, 9) = SSN.PadLeft(9, "0"c)
            Mid(retStr, 13, 4) = Year.PadLeft(4, " "c)
            Mid(retStr, 17, 2) = Payroll.PadLeft(2, " "c)
            Mid(retStr, 19, 8) = PeriodEndDate.PadLeft(8, " "c)

            Return retStr
        End Function

        ''' <summary>
        ''' Builds a 35-character header, then appends one serialized detail record plus a
        ''' two-character action code ("D ", "A " or "C ") for each deleted, added or modified row.
        ''' Unchanged rows are skipped. After the loop, the number of records sent goes into
        ''' positions 13-15. For example, one deleted and one edited row give "002" there, followed
        ''' by the deleted record with "D " and the edited one with "C ", in table order.
        ''' </summary>
        Public Function UpdateData() As String
            Dim actionCode As String
            Dim holdRecCount As Integer = 0
            Dim retStr As String

            retStr = Space(35)
            Mid(retStr, 1, 3) = District.PadLeft(3, "0"c)
            Mid(retStr, 4, 9) = SSN.PadLeft(9, "0"c)
            ' The rows come from the shared _holdRetDetailData rather than from Me.RetDetailTable.
            ' UpdateRetDetailRecord sets that field to the same holdData before calling this, and
            ' a direct caller must do the same.
            For Each curRow As DataRow In _holdRetDetailData.RetDetailTable.Rows
                Select Case curRow.RowState
                    ' A deleted DataRow only exposes its Original version; reading the current
                    ' version throws DeletedRowInaccessibleException, which is why every field in
                    ' this branch names DataRowVersion.Original.
                    Case DataRowState.Deleted
                        actionCode = "D"
                        holdRecCount += 1

                        Dim holdRec As New D_RET_AZ_DETAIL
                        holdRec.AzrdSsn = SSN
                        ' Year and payroll are zero-padded to two characters, so a year of "5" is
                        ' sent as "05".
                        holdRec.AzrdRepYear = curRow("RptYear", DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdRec.AzrdRepPayroll = curRow("RptPayroll", DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        ' Unlike the amount fields, the date conversion is not wrapped; an empty
                        ' or unreadable date throws out of UpdateData, and UpdateRetDetailRecord
                        ' turns that into a failed call.
                        holdRec.AzrdDatePeriodEnd = CDate(curRow("PayPeriodEnd", DataRowVersion.Original).ToString)
                        holdRec.AzrdWrNo = curRow("WrNo", DataRowVersion.Original).ToString
                        holdRec.AzrdDiNo = Me.District
                        holdRec.AzrdSeqNo = CInt(curRow("SeqNo", DataRowVersion.Original))
                        holdRec.AzrdContractNo = curRow("RptContract", DataRowVersion.Original).ToString.PadLeft(8, " "c)
                        ' A DBNull or non-numeric cell makes CDbl throw, and the amount is then
                        ' sent as 0. The same holds for every amount and for HoursWorked in all
                        ' three branches.
                        Try
                            holdRec.AzrdPayGross = CDbl(curRow("PayrollGross", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdPayGross = 0
                        End Try
                        Try
                            holdRec.AzrdEmpeRetAmt = CDbl(curRow("EmpeRetAmt", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdEmpeRetAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmprRetAmt = CDbl(curRow("EmprRetAmt", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdEmprRetAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmpeLtdAmt = CDbl(curRow("EmpeLtdAmt", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdEmpeLtdAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmprLtdAmt = CDbl(curRow("EmprLtdAmt", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdEmprLtdAmt = 0
                        End Try
                        Try
                            holdRec.AzrdACRAmt = CDbl(curRow("ACRAmt", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdACRAmt = 0
                        End Try
                        holdRec.AzrdRtwType = curRow("RTW", DataRowVersion.Original).ToString
                        Try
                            holdRec.AzrdHoursWorked = CDbl(curRow("HoursWorked", DataRowVersion.Original))
                        Catch ex As Exception
                            holdRec.AzrdHoursWorked = 0
                        End Try
                        Try
                            ' Going through ToString means an empty or DBNull cell becomes "" and
                            ' fails CInt, so the pay type is sent as 0.
                            holdRec.AzrdPayType = CInt(curRow("PayType", DataRowVersion.Original).ToString)
                        Catch
                            holdRec.AzrdPayType = 0
                        End Try
                        Try
                            holdRec.AzrdEmpType = CInt(curRow("EmpType", DataRowVersion.Original).ToString)
                        Catch
                            holdRec.AzrdEmpType = 0
                        End Try
                        retStr &= holdRec.AsString(EntryPoint._MySocketProxy.ServerDataType)
                        retStr &= (actionCode & " ")

                    ' An added row has no Original version, so this branch reads only current
                    ' values.
                    Case DataRowState.Added
                        actionCode = "A"
                        holdRecCount += 1

                        Dim holdRec As New D_RET_AZ_DETAIL
                        holdRec.AzrdSsn = SSN
                        holdRec.AzrdRepYear = curRow("RptYear").ToString.PadLeft(2, "0"c)
                        holdRec.AzrdRepPayroll = curRow("RptPayroll").ToString.PadLeft(2, "0"c)
                        holdRec.AzrdDatePeriodEnd = CDate(curRow("PayPeriodEnd").ToString)
                        holdRec.AzrdWrNo = curRow("WrNo").ToString
                        holdRec.AzrdDiNo = Me.District
                        holdRec.AzrdSeqNo = CInt(curRow("SeqNo"))
                        holdRec.AzrdContractNo = curRow("RptContract").ToString.PadLeft(8, " "c)
                        Try
                            holdRec.AzrdPayGross = CDbl(curRow("PayrollGross"))
                        Catch ex As Exception
                            holdRec.AzrdPayGross = 0
                        End Try
                        Try
                            holdRec.AzrdEmpeRetAmt = CDbl(curRow("EmpeRetAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmpeRetAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmprRetAmt = CDbl(curRow("EmprRetAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmprRetAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmpeLtdAmt = CDbl(curRow("EmpeLtdAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmpeLtdAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmprLtdAmt = CDbl(curRow("EmprLtdAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmprLtdAmt = 0
                        End Try
                        Try
                            holdRec.AzrdACRAmt = CDbl(curRow("ACRAmt"))
                        Catch ex As Exception
                            holdRec.AzrdACRAmt = 0
                        End Try
                        holdRec.AzrdRtwType = curRow("RTW").ToString
                        Try
                            holdRec.AzrdHoursWorked = CDbl(curRow("HoursWorked"))
                        Catch ex As Exception
                            holdRec.AzrdHoursWorked = 0
                        End Try
                        Try
                            holdRec.AzrdPayType = CInt(curRow("PayType").ToString)
                        Catch
                            holdRec.AzrdPayType = 0
                        End Try
                        Try
                            holdRec.AzrdEmpType = CInt(curRow("EmpType").ToString)
                        Catch
                            holdRec.AzrdEmpType = 0
                        End Try
                        ' Only added records go out with a blank audit id.
                        holdRec.AzrdAuditId = "" 'Getting filled at server

                        retStr &= holdRec.AsString(EntryPoint._MySocketProxy.ServerDataType)
                        retStr &= (actionCode & " ")

                    ' Only RptYear and SeqNo are read from the Original version here, and every
                    ' other field uses the current edited value. Editing the year or sequence
                    ' number in the grid therefore does not change what is sent for those two
                    ' fields.
                    Case DataRowState.Modified
                        actionCode = "C"
                        holdRecCount += 1

                        Dim holdRec As New D_RET_AZ_DETAIL
                        holdRec.AzrdSsn = SSN
                        holdRec.AzrdRepYear = curRow("RptYear", DataRowVersion.Original).ToString.PadLeft(2, "0"c)
                        holdRec.AzrdRepPayroll = curRow("RptPayroll").ToString.PadLeft(2, "0"c)
                        holdRec.AzrdDatePeriodEnd = CDate(curRow("PayPeriodEnd").ToString)
                        holdRec.AzrdWrNo = curRow("WrNo").ToString
                        holdRec.AzrdDiNo = Me.District
                        holdRec.AzrdSeqNo = CInt(curRow("SeqNo", DataRowVersion.Original))
                        holdRec.AzrdContractNo = curRow("RptContract").ToString.PadLeft(8, " "c)
                        Try
                            holdRec.AzrdPayGross = CDbl(curRow("PayrollGross"))
                        Catch ex As Exception
                            holdRec.AzrdPayGross = 0
                        End Try
                        Try
                            holdRec.AzrdEmpeRetAmt = CDbl(curRow("EmpeRetAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmpeRetAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmprRetAmt = CDbl(curRow("EmprRetAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmprRetAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmpeLtdAmt = CDbl(curRow("EmpeLtdAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmpeLtdAmt = 0
                        End Try
                        Try
                            holdRec.AzrdEmprLtdAmt = CDbl(curRow("EmprLtdAmt"))
                        Catch ex As Exception
                            holdRec.AzrdEmprLtdAmt = 0
                        End Try
                        Try
                            holdRec.AzrdACRAmt = CDbl(curRow("ACRAmt"))
                        Catch ex As Exception
                            holdRec.AzrdACRAmt = 0
                        End Try
                        holdRec.AzrdRtwType = curRow("RTW").ToString
                        Try
                            holdRec.AzrdHoursWorked = CDbl(curRow("HoursWorked"))
                        Catch ex As Exception
                            holdRec.AzrdHoursWorked = 0
                        End Try
                        Try
                            holdRec.AzrdPayType = CInt(curRow("PayType").ToString)
                        Catch
                            holdRec.AzrdPayType = 0
                        End Try
                        Try
                            holdRec.AzrdEmpType = CInt(curRow("EmpType").ToString)
                        Catch
                            holdRec.AzrdEmpType = 0
                        End Try

                        retStr &= holdRec.AsString(EntryPoint._MySocketProxy.ServerDataType)
                        retStr &= (actionCode & " ")
                End Select
            Next curRow

            ' The count is written after the loop because it is only known then. For example, 2
            ' becomes "002" at positions 13-15 of the header.
            Mid(retStr, 13, 3) = holdRecCount.ToString.PadLeft(3, "0"c)
            Return retStr
        End Function

        ''' <summary>
        ''' Raises HighestSeqNum before formatting it, so repeated calls give new numbers: with 7
        ''' loaded, the first call returns "08" and the next "09". Values above 99 come back with
        ''' three digits.
        ''' </summary>
        Public Function GetNextSeqNum() As String
            HighestSeqNum += 1
            Return HighestSeqNum.ToString.PadLeft(2, "0"c)
        End Function

    End Class
#End Region

#Region "Retirement Master Update"
    ''' <summary>
    ''' Fetches one master record by district and SSN with command 15 option 03. It returns True
    ''' unless the server reported an error or did not respond, in which case holdData.DBError holds
    ''' the error text.
    ''' </summary>
    Friend Shared Function GetRetMasterRecord(ByRef holdData As RetMasterData) As Boolean
        ' Waits for any request still in flight, so its handler finishes with the shared fields
        ' before they are overwritten. DoEvents lets that reply be processed meanwhile.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' The reply handler writes the parsed record into this shared reference, which is the
        ' caller's own object.
        _holdRetMasterData = holdData
        _holdDBError = ""
        _hadDBError = False
        _numOfRecsReturned = -1
        ' Set before the handlers are attached and the command is sent, so the wait loop below
        ' cannot see a stale False.
        _IsProcessing = True

        ' The reply handler reads its rows from EntryPoint._SCB.Records(), so record caching is
        ' turned on and the cache is reset before sending.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        ' Both handlers are attached before SendCommand so a reply or timeout raised during the
        ' send is not missed.
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetMasterRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = EntryPoint._MySocketProxy
        ' All four requests use the same task info; only the option code and the payload differ.
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' Option 03 with the 32-character key from RetMasterData.ToString.
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "15", "03", "00", "N", holdData.ToString)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        ' Returns only after a handler clears the flag. A reply that never matches command 15
        ' option 03 and no timeout would keep this loop running.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' HandleTimeout may already have removed this handler, so the removal is attempted inside
        ' Try.
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetMasterRecord
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' holdData is the object the reply handler filled through _holdRetMasterData, so the
        ' record comes back through it.
        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function
    ''' <summary>
    ''' Runs on every NotifyReceiveComplete while attached, and acts only on replies to command 15
    ''' option 03.
    ''' </summary>
    Private Shared Sub ProcessGetRetMasterRecord(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Raised when a complete record has been read or all records have been read (status of 3)
        ' If there is not a command 15 or option 03 then ignore it
        If MH.strCmd = "15" And MH.strOption = "03" Then
            Dim RecArray() As String = EntryPoint._SCB.Records()
            ' Since there should only be one record we don't have to page
            ' Make sure the received array contains at least 1 element
            If RecArray(LBound(RecArray)) Is Nothing Then
                ' An empty reply ends the wait without setting an error, so GetRetMasterRecord
                ' returns True and Record keeps whatever the caller passed in.
                _IsProcessing = False
                Exit Sub
            End If
            ' The cached reply is cut into records using the record size reported in the message
            ' header.
            Dim splitRecsArray() As String = SplitRecords(RecArray, CInt(MH.strRec_Size))

            ' A failure while parsing the reply is reported as an error, so the caller does not
            ' take an unread record for a missing one.
            Try
                Select Case MH.strStatus
                    Case "03"
                        ' Each piece is cut to the master record size for the current server data
                        ' type before parsing, which drops any trailing bytes.
                        Dim size As Integer = D_RET_AZ_MASTER.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        For C1 As Integer = 0 To UBound(splitRecsArray)
                            Dim holdRec As New D_RET_AZ_MASTER
                            holdRec = holdRec.FromString(Mid(splitRecsArray(C1), 1, size), EntryPoint._MySocketProxy.ServerDataType)
                            ' Each parsed record replaces Record, so if several come back only the
                            ' last one is kept.
                            _holdRetMasterData.Record = holdRec
                        Next
                    ' Status 04, status 05 and any other status are handled alike: the server's
                    ' strInfo becomes the error text and the fetch returns False.
                    Case "04" 'Locking error
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case "05" 'No data found
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case Else
                        _hadDBError = True
                        _holdDBError = strInfo
                End Select
            Catch ex As Exception
                _hadDBError = True
                _holdDBError = ex.Message
            End Try

            ' Reached after every branch, including a parsing exception, so the waiting call
            ' always resumes once a matching reply arrives.
            _IsProcessing = False
        End If    'strCmd = "15" and strOption = "03"
    End Sub
    ''' <summary>
    ''' Sends RetMasterData.UpdateData with option 04 and waits for the server's completion status.
    ''' It returns True on status 03, and on any other final status or a timeout it returns False
    ''' with the text in holdData.DBError.
    ''' </summary>
    Friend Shared Function UpdateRetMasterRecord(ByRef holdData As RetMasterData) As Boolean
        While _IsProcessing
            Application.DoEvents()
        End While
        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        _holdRetMasterData = holdData
        _holdDBError = ""
        _hadDBError = False
        _IsProcessing = True

        ' An update reply carries status messages rather than records, so nothing is cached and
        ' the handler listens on NotifyProcessCommand instead of NotifyReceiveComplete.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetMasterRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' The payload is the full serialized record plus "A" or "C".
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "15", "04", "00", "N", holdData.UpdateData)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetMasterRecord
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function
    ''' <summary>
    ''' Listens only for command 15 option 04. Statuses 01 and 02 leave the wait running, 03 ends it
    ''' as a success, and any other status ends it with strInfo as the error.
    ''' </summary>
    Private Shared Sub ProcessUpdateRetMasterRecord(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Raised when a complete record has been read or all records have been read (status of 3)
        If MH.strCmd = "15" And MH.strOption = "04" Then
            Select Case MH.strStatus
                Case "01" 'Waiting for all records
                    _IsProcessing = True
                Case "02" 'Record Status Message
                    _IsProcessing = True
                Case "03" 'Successful completion
                    _IsProcessing = False
                    ' Clears the flag on success so any error state from earlier status messages
                    ' in this request does not fail the call.
                    _hadDBError = False
                Case "04" 'Error during update
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                Case Else 'Something else went wrong
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
            End Select
        End If
    End Sub
#End Region

#Region "Retirement Detail Update"
    ''' <summary>
    ''' Rebuilds holdData.RetDetailTable, sends the detail key with option 01, and fills the table
    ''' from the reply. It returns False with holdData.DBError set on a server error status, a
    ''' parsing error or a timeout. An empty reply returns True with an empty table.
    ''' </summary>
    Friend Shared Function GetRetDetailRecord(ByRef holdData As RetDetailData) As Boolean
        ' An earlier call's reply is waited for before the table is rebuilt, so its rows go into
        ' the table that call returns.
        While _IsProcessing
            Application.DoEvents()
        End While
        Try
            With holdData
                ' A new table object replaces the old one, so anything still holding the previous
                ' RetDetailTable reference keeps the old rows.
                .RetDetailTable = Nothing
                .RetDetailTable = New DataTable("RetDetailTable")
                ' Every column is String except PayPeriodEnd, so amounts are kept as formatted
                ' text and UpdateData converts them back with CDbl when sending.
                Dim col As System.Data.DataColumn
                'Can't change the order because mapped controls and columns to tabular form
                'are set to column seq nums.
                col = New DataColumn
                col.ColumnName = "TransactionType"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "RptYear"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "RptPayroll"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "WrNo"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "SeqNo"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "RptContract"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "PayrollGross"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "EmpeRetAmt"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "EmprRetAmt"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "EmpeLtdAmt"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "EmprLtdAmt"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "ACRAmt"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "RTW"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "HoursWorked"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "PayType"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "EmpType"
                col.DataType = System.Type.GetType("System.String")
                .RetDetailTable.Columns.Add(col)

                col = New DataColumn
                col.ColumnName = "PayPeriodEnd"
                ' PayPeriodEnd holds the DateTime parsed from the record; UpdateData reads it back
                ' with CDate.
                col.DataType = System.Type.GetType("System.DateTime")
                .RetDetailTable.Columns.Add(col)
            End With
        Catch ex As Exception
        End Try

        ' The detail request is sent only after the table exists, so returned rows always have the
        ' columns they are written into.
        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        ' The reply handler appends rows to this object's table and raises its HighestSeqNum
        ' through this shared reference.
        _holdRetDetailData = holdData
        _holdDBError = ""
        _hadDBError = False
        _numOfRecsReturned = -1
        _IsProcessing = True

        ' Records are cached and reset before sending, as for the master fetch, because the
        ' handler reads the whole reply from Records().
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        ' An earlier call waiting further up the stack still has this handler attached; it is
        ' attached once, so each reply loads its rows once.
        RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord
        AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        With _mySocket
            ' Option 01 with the 32-character key from RetDetailData.ToString.
            .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "15", "01", "00", "N", holdData.ToString)
            .SendCommand(.TaskInfo, .CommandInfo)
        End With
        While _IsProcessing
            Application.DoEvents()
        End While
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function
    ''' <summary>
    ''' Turns each returned detail record into a grid row, keeps HighestSeqNum at the largest
    ''' sequence number seen, and marks the loaded rows as unchanged.
    ''' </summary>
    Private Shared Sub ProcessGetRetDetailRecord(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Raised when a complete record has been read or all records have been read (status of 3)
        ' If there is not a command 15 or option 01 then ignore it
        If MH.strCmd = "15" And MH.strOption = "01" Then
            Dim RecArray() As String = EntryPoint._SCB.Records()
            ' Make sure the received array contains at least 1 element
            If RecArray(LBound(RecArray)) Is Nothing Then
                ' An empty reply ends the wait with no error, leaving the freshly built table
                ' empty.
                _IsProcessing = False
                Exit Sub
            End If
            Dim splitRecsArray() As String = SplitRecords(RecArray, CInt(MH.strRec_Size))

            Try
                Select Case MH.strStatus
                    Case "03"
                        ' Each piece is cut to the detail record size for the current server data
                        ' type before FromString parses it.
                        Dim size As Integer = D_RET_AZ_DETAIL.GetSize(EntryPoint._MySocketProxy.ServerDataType)
                        For C1 As Integer = 0 To UBound(splitRecsArray)
                            Dim holdRec As New D_RET_AZ_DETAIL
                            holdRec = holdRec.FromString(Mid(splitRecsArray(C1), 1, size), EntryPoint._MySocketProxy.ServerDataType)

                            Try
                                ' Tracks the maximum so GetNextSeqNum gives new rows a number
                                ' above every loaded one. For example, loaded numbers 3, 7 and 5
                                ' leave it at 7.
                                If holdRec.AzrdSeqNo > _holdRetDetailData.HighestSeqNum Then
                                    _holdRetDetailData.HighestSeqNum = holdRec.AzrdSeqNo
                                End If
                            Catch ex As Exception
                            End Try

                            Dim newRow As DataRow = _holdRetDetailData.RetDetailTable.NewRow()
                            newRow("PayPeriodEnd") = holdRec.AzrdDatePeriodEnd
                            newRow("RptPayroll") = holdRec.AzrdRepPayroll.PadLeft(2, "0"c)
                            newRow("RptYear") = holdRec.AzrdRepYear
                            newRow("WrNo") = holdRec.AzrdWrNo
                            newRow("RptContract") = holdRec.AzrdContractNo
                            ' A record with a non-blank contract number is typed "2" and one
                            ' without is typed "1"; a contract of all spaces counts as blank.
                            If holdRec.AzrdContractNo IsNot Nothing AndAlso holdRec.AzrdContractNo.Trim <> "" Then
                                newRow("TransactionType") = "2"
                            Else
                                newRow("TransactionType") = "1"
                            End If

                            ' One money control is reused only to format numbers as text: two
                            ' decimal places, no commas, no dollar sign, and no zero shown for an
                            ' empty value. HoursWorked goes through the same settings.
                            Dim holdMoneyBox As New TELTANORMoneyTextBoxControl
                            holdMoneyBox.DisplayZeroWhenEmpty = False
                            holdMoneyBox.DisplayCommas = False
                            holdMoneyBox.MoneyPrecision = 2
                            holdMoneyBox.DisplayDollarSign = False

                            holdMoneyBox.ClipText = holdRec.AzrdPayGross.ToString
                            newRow("PayrollGross") = holdMoneyBox.Text
                            holdMoneyBox.ClipText = holdRec.AzrdEmpeRetAmt.ToString
                            newRow("EmpeRetAmt") = holdMoneyBox.Text
                            holdMoneyBox.ClipText = holdRec.AzrdEmprRetAmt.ToString
                            newRow("EmprRetAmt") = holdMoneyBox.Text
                            holdMoneyBox.ClipText = holdRec.AzrdEmpeLtdAmt.ToString
                            newRow("EmpeLtdAmt") = holdMoneyBox.Text
                            holdMoneyBox.ClipText = holdRec.AzrdEmprLtdAmt.ToString
                            newRow("EmprLtdAmt") = holdMoneyBox.Text
                            holdMoneyBox.ClipText = holdRec.AzrdACRAmt.ToString
                            newRow("ACRAmt") = holdMoneyBox.Text
                            newRow("RTW") = holdRec.AzrdRtwType
                            holdMoneyBox.ClipText = holdRec.AzrdHoursWorked.ToString
                            newRow("HoursWorked") = holdMoneyBox.Text
                            ' Codes are zero-padded to two characters, so a pay type of 3 is shown
                            ' as "03".
                            newRow("PayType") = holdRec.AzrdPayType.ToString.PadLeft(2, "0"c)
                            newRow("EmpType") = holdRec.AzrdEmpType.ToString.PadLeft(2, "0"c)
                            ' SeqNo is stored as two-character text, so 5 becomes "05", matching
                            ' GetNextSeqNum's format.
                            newRow("SeqNo") = holdRec.AzrdSeqNo.ToString.PadLeft(2, "0"c)
                            _holdRetDetailData.RetDetailTable.Rows.Add(newRow)
                        Next
                        ' Marks every loaded row as Unchanged, so UpdateData later sends only rows
                        ' the user added, edited or deleted after the load.
                        _holdRetDetailData.RetDetailTable.AcceptChanges()
                    Case "04" 'Locking error
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case "05" 'No data found
                        _hadDBError = True
                        _holdDBError = strInfo
                    Case Else
                        _hadDBError = True
                        _holdDBError = strInfo
                End Select
            Catch ex As Exception
                _hadDBError = True
                _holdDBError = ex.Message
            End Try

            _IsProcessing = False
        End If    'strCmd = "15" and strOption = "01"
    End Sub
    ''' <summary>
    ''' Sends RetDetailData.UpdateData with option 02 and waits for a final status, following the
    ''' same steps as UpdateRetMasterRecord. It returns True only on status 03.
    ''' </summary>
    Friend Shared Function UpdateRetDetailRecord(ByRef holdData As RetDetailData) As Boolean
        While _IsProcessing
            Application.DoEvents()
        End While
        ' An earlier call may still be waiting further up the stack; its error state is kept
        ' and put back before this call returns.
        Dim prevDBError As String = _holdDBError
        Dim prevHadDBError As Boolean = _hadDBError
        _holdRetDetailData = holdData
        _holdDBError = ""
        _hadDBError = False
        _IsProcessing = True

        ' As with the master update, only status messages come back, so there is no caching and
        ' the handler is attached to NotifyProcessCommand.
        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetDetailRecord
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _mySocket = EntryPoint._MySocketProxy
        _mySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' A row UpdateData cannot convert ends the call as a failure, so the flag is cleared
        ' and the handlers are removed below even though nothing was sent.
        With _mySocket
            Try
                ' UpdateData is built here, inside the Try, so a bad date in a changed row fails
                ' the call instead of escaping it.
                .CommandInfo = New ServerCommandInfo(_mySocket.TaskInfo, "15", "02", "00", "N", holdData.UpdateData)
                .SendCommand(.TaskInfo, .CommandInfo)
            Catch ex As Exception
                _hadDBError = True
                _holdDBError = ex.Message
                _IsProcessing = False
            End Try
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetDetailRecord
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        If _hadDBError Then
            holdData.DBError = _holdDBError
        End If
        Dim result As Boolean = Not _hadDBError
        _holdDBError = prevDBError
        _hadDBError = prevHadDBError

        Return result
    End Function
    ''' <summary>
    ''' Listens only for command 15 option 02 and maps statuses exactly as the master update handler
    ''' does: 01 and 02 keep waiting, 03 succeeds, anything else fails with strInfo.
    ''' </summary>
    Private Shared Sub ProcessUpdateRetDetailRecord(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        ' Raised when a complete record has been read or all records have been read (status of 3)
        If MH.strCmd = "15" And MH.strOption = "02" Then
            Select Case MH.strStatus
                Case "01" 'Waiting for all records
                    _IsProcessing = True
                Case "02" 'Record Status Message
                    _IsProcessing = True
                Case "03" 'Successful completion
                    _IsProcessing = False
                    _hadDBError = False
                Case "04" 'Error during update
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
                Case Else 'Something else went wrong
                    _hadDBError = True
                    _holdDBError = strInfo
                    _IsProcessing = False
            End Select
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The timeout handler removes every reply handler because it cannot tell which call is
    ''' waiting. Clearing the flag lets that call's wait loop end. It sets _hadDBError, so the
    ''' waiting call reports a failure.
    ''' </summary>
    Private Shared Sub HandleTimeout(sender As Object)
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetMasterRecord
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetMasterRecord
        Catch ex As Exception
        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessUpdateRetDetailRecord
        Catch ex As Exception
        End Try
        Try
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessGetRetDetailRecord
        Catch ex As Exception
        End Try
        Try
            ' It also detaches itself; each request function attaches it again before its next
            ' send.
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        ' The error is set after the handlers are gone, so no late reply can overwrite it before
        ' the waiting call reads it.
        _hadDBError = True
        _holdDBError = "The server did not respond."
        _IsProcessing = False
    End Sub

End Class

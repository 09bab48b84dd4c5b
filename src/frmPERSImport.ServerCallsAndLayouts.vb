' Exchanges fixed-width requests and replies with a server through a socket proxy. LoadMetadata
' sends command 13/01, and ProcessLoadMetadata parses the reply into the FT (table), FF (field
' format) and FH (help) layout arrays. CallServerForRecords builds a 13/02 request whose line
' length is summed from those FF widths, so the metadata must be loaded first.
' ProcessCallServerForRecords collects the validation results or a job number. Both senders pump
' messages until a handler or HandleTimeout clears the shared _IsProcessing flag. TransCtlDataRcvd
' separately indexes transaction control records by reporting period.
Option Strict Off
Option Explicit On

Imports TELTANOR.DataMgr.Reports
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Protocol.HREProtocol
Imports Infragistics.Win.UltraWinGrid
Imports TELTANORSystem.Protocol.ERS0033Protocol
Imports System.IO

Partial Public Class frmPERSImport
    Inherits System.Windows.Forms.Form

    'Table Name Selection
    'Format Definition
    'Help Text

    'Demographic Validated Records

    Private Sub TransCtlDataRcvd()

        Try

            Dim MTC() As M_TRANS_CTL = Nothing

            ' The dictionary is rebuilt on every call, so it holds only periods from the latest
            ' reply.
            _OriginalDic = New Dictionary(Of String, M_TRANS_CTL)

            ' Detaching first means one fetch runs this handler at most once.
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
            Try
                ' If reading the data throws, MTC stays Nothing and the method exits early.
                MTC = _MTransCtl.Requested_MTransCtlMultipleData

            Catch ex As Exception

            End Try

            If MTC Is Nothing OrElse MTC.Length = 0 Then
                Exit Sub
            End If

            For Each MTransControl As M_TRANS_CTL In MTC
                ' Records with a blank year or month have no usable period key and are skipped.
                If Trim(MTransControl.MtcRepYear) <> "" AndAlso Trim(MTransControl.MtcRepMonth) <> "" Then

                    Dim Year As String = modGlobal.getFullYear(MTransControl.MtcRepYear)
                    Dim Month As String = MTransControl.MtcRepMonth
                    ' The key is the year followed by the month, e.g. "2024" & "03" gives "202403"
                    ' when getFullYear returns "2024".
                    Dim FY As String = Year & Month

                    ' For duplicate periods the first record in reply order wins.
                    If Not _OriginalDic.ContainsKey(FY) Then
                        ' add to dictionary only if the period is not there yet
                        _OriginalDic.Add(FY, MTransControl)
                    End If
                End If
            Next
        Catch ex As Exception

        Finally
            ' Runs on every exit path, including the early Exit Sub, so callers waiting on
            ' _GettingData are released.
            _GettingData = False
        End Try
    End Sub

    Private Function LoadMetadata() As Boolean
        With _SCB
            ' Caching records lets ProcessLoadMetadata read the whole reply from _SCB.Records once
            ' the receive completes.
            .Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            .ResetRecords()
            .SuppressStatus = True
        End With

        Dim ImportCmd As String = ""

        ' Handlers are attached before sending so a fast reply is not missed.
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLoadMetadata
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocket = _MySocketProxy
        _MySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Command 13 option 01 with an empty payload requests the layout metadata.
        Dim CI As New ServerCommandInfo(_MySocket.TaskInfo, "13", "01", "00", "N", ImportCmd)
        _IsProcessing = True

        With _MySocket
            .CommandInfo = CI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' Keeps the UI responsive while blocking this method; it ends only when
        ' ProcessLoadMetadata or HandleTimeout sets _IsProcessing to False.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Removal errors are ignored because HandleTimeout may already have detached these
        ' handlers.
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLoadMetadata
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' Returns True on every path; the outcome is visible only through the layout arrays.
        Return True
    End Function

    Private Sub ProcessLoadMetadata(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        ' Only the reply to 13/01 is handled; other traffic on _SCB passes through.
        If MH.strCmd = "13" And MH.strOption = "01" Then
            Dim SCBrecords() As String = _SCB.Records

            'Collect File Layout Records
            If SCBrecords(LBound(SCBrecords)) Is Nothing Then
                ' An empty first cached record ends the wait and leaves the existing layout arrays
                ' as they were.
                _IsProcessing = False
                Exit Sub
            End If
            'Init Structure
            Dim arrSplitRecs() As String = modGlobal.SplitRecords(SCBrecords, MH.strRec_Size)

            Dim iFTCnt As Integer = -1
            Dim iFFCnt As Integer = -1
            Dim iFHCnt As Integer = -1

            Try
                ' Only status "03" rebuilds the arrays; "04" and "05" change nothing, yet the wait
                ' still ends below for any status.
                Select Case MH.strStatus

                    Case "03"
                        'Initialize Arrays
                        iFTCnt = -1
                        ' Erasing before the loop means the arrays hold only this reply's records,
                        ' never a merge with older ones.
                        Erase _FTRecords
                        iFFCnt = -1
                        Erase _FFRecords
                        iFHCnt = -1
                        Erase _FHRecords

                        ' Each record's first two characters pick its type; fields sit at fixed
                        ' 1-based columns with a separator column between them.
                        For ctr As Integer = 0 To UBound(arrSplitRecs)

                            'Table Name Records
                            If Mid(arrSplitRecs(ctr), 1, 2) = "FT" Then
                                iFTCnt += 1
                                'Make Room for another entry
                                ReDim Preserve _FTRecords(iFTCnt)
                                With _FTRecords(iFTCnt)

                                    'Fields From Record
                                    .FileID = Mid(arrSplitRecs(ctr), 4, 3)

                                    ' Enabled is True only for an exact "Y" in column 8.
                                    If Mid(arrSplitRecs(ctr), 8, 1) = "Y" Then
                                        .Enabled = True
                                    Else
                                        .Enabled = False
                                    End If

                                    .Description = Mid(arrSplitRecs(ctr), 10, 50)
                                End With

                            End If

                            'Format Definition Records
                            If Mid(arrSplitRecs(ctr), 1, 2) = "FF" Then
                                iFFCnt += 1

                                'Make Room for another entry - every time.
                                ReDim Preserve _FFRecords(iFFCnt)

                                With _FFRecords(iFFCnt)

                                    'Fields From Record
                                    .FileID = Mid(arrSplitRecs(ctr), 4, 3)
                                    ' FF columns: FileID 4-6, StartCol 8-11, ColWidth 13-16,
                                    ' DataType 18-21, FieldID 23-32, FieldDesc 34-63. ColWidth
                                    ' stays text but must parse as an integer in
                                    ' CallServerForRecords.
                                    .StartCol = Mid(arrSplitRecs(ctr), 8, 4)

                                    .ColWidth = Mid(arrSplitRecs(ctr), 13, 4)
                                    .DataType = Mid(arrSplitRecs(ctr), 18, 4)
                                    .FieldID = Mid(arrSplitRecs(ctr), 23, 10)
                                    .FieldDesc = Mid(arrSplitRecs(ctr), 34, 30)

                                End With

                            End If

                            'Help Text Records
                            If Mid(arrSplitRecs(ctr), 1, 2) = "FH" Then
                                iFHCnt += 1

                                'Make Room for more data each time
                                ReDim Preserve _FHRecords(iFHCnt)
                                _FHRecords(iFHCnt).FileID = Mid(arrSplitRecs(ctr), 4, 3)
                                ' Help text runs from column 8 for up to 101 characters.
                                _FHRecords(iFHCnt).HelpText = Mid(arrSplitRecs(ctr), 8, 101)

                            End If
                        Next ctr

                    Case "04", "05"

                End Select

            Catch ex As Exception
            End Try

            ' **** NO records inside SCB after this point******

            _IsProcessing = False
        End If

    End Sub


    Private Function CallServerForRecords(ByRef holdRec As UpdateSet, ByVal IsUpdate As Boolean, ByVal ContinueFlag As String) As Boolean

        With _SCB
            ' No caching: each reply chunk arrives in strInfo on NotifyProcessCommand instead of
            ' in _SCB.Records.
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
            .SuppressStatus = True
        End With

        ' Cleared so validation results from this request start a fresh array.
        _ValidatedRecords = Nothing

        Dim VerifyCmd As String = ""

        Try
            ' The 65-character header is filled with Mid statements, which overwrite in place and
            ' never change its length, so longer values are truncated.
            VerifyCmd = VerifyCmd.PadRight(65, " ")
            Select Case _FormMode
                Case frmPERSImport.ImportMode.Format001Mode
                    Mid(VerifyCmd, 1, 3) = "001"
                Case frmPERSImport.ImportMode.Format002Mode
                    Mid(VerifyCmd, 1, 3) = "002"
                Case frmPERSImport.ImportMode.Format003Mode
                    Mid(VerifyCmd, 1, 3) = "003"
            End Select
            ' Header columns: 1-3 format code, 4-6 district, 7-8 two-digit year, 9-10 month, 11-13
            ' line count, 14 update flag, 15 continue flag, 16-45 title, 46-65 blank.
            Mid(VerifyCmd, 4, 3) = holdRec.District.PadLeft(3, "0")
            ' Takes characters 3-4 of the year, e.g. "2024" gives "24".
            Mid(VerifyCmd, 7, 2) = Mid(holdRec.Year, 3, 2)
            Mid(VerifyCmd, 9, 2) = holdRec.MonthID.PadLeft(2, "0")
            ' Mid keeps only three characters, so 1000 lines would be written as "100".
            Mid(VerifyCmd, 11, 3) = holdRec.LinesToUpdate.Length.ToString.PadLeft(3, "0")
            If IsUpdate Then
                Mid(VerifyCmd, 14, 1) = "Y"
                ' In update mode the reply handler skips record data and looks for a job number
                ' instead.
                _BooServerVerify = False
            Else
                Mid(VerifyCmd, 14, 1) = "N"
                _BooServerVerify = True
            End If

            Mid(VerifyCmd, 15, 1) = ContinueFlag
            Mid(VerifyCmd, 16, 30) = holdRec.ReportTitle.PadRight(30, " ")

            'Find record length of input type
            Dim iLen As Integer = 0
            ' Sums every FF width for the selected format, e.g. widths "0009", "0030" and "0041"
            ' give a record length of 80. If _FFRecords was never filled, UBound throws and the
            ' catch below returns False.
            For ctr As Integer = 0 To UBound(_FFRecords)
                If _FFRecords(ctr).FileID = Mid(VerifyCmd, 1, 3) Then
                    iLen += CInt(_FFRecords(ctr).ColWidth)
                End If
            Next

            For RecCtr As Integer = 0 To UBound(holdRec.LinesToUpdate)
                ' PadRight only lengthens, so a line longer than iLen is sent at its own length.
                VerifyCmd &= holdRec.LinesToUpdate(RecCtr).LineData.ToString.PadRight(iLen, " ")
            Next

        Catch ex As Exception
            ' Reached before any command is sent, so no handlers are attached yet.
            _BooServerError = True
            Return False

        End Try

        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessCallServerForRecords
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout 'add for request timeout
        _MySocket = _MySocketProxy
        _MySocket.TaskInfo = New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL")
        ' Command 13 option 02 carries the header and every padded line.
        Dim CI As New ServerCommandInfo(_MySocket.TaskInfo, "13", "02", "00", "N", VerifyCmd)
        _IsProcessing = True

        With _MySocket
            .CommandInfo = CI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        ' Waits until ProcessCallServerForRecords or HandleTimeout clears _IsProcessing.
        Do While _IsProcessing
            System.Windows.Forms.Application.DoEvents()
        Loop
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessCallServerForRecords
        Catch ex As Exception
        End Try

        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try

        ' True once the exchange has ended, whether or not the server reported errors; check
        ' _BooServerError.
        Return True

    End Function

    Private Sub ProcessCallServerForRecords(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "13" And MH.strOption = "02" Then
            Dim RecSize As Integer = MH.strRec_Size
            Dim NumRecs As Integer = MH.strNum_Recs

            Select Case MH.strStatus

                ' Status "01" is progress only; the wait goes on.
                Case "01"
                    _IsProcessing = True

                    'read SCB records     
                Case "02"
                    ' Status "02" carries a chunk of results; several chunks may arrive before
                    ' "03".
                    _IsProcessing = True

                    Try
                        If _BooServerVerify Then
                            ' Continues from the current upper bound so each chunk appends to
                            ' earlier ones.
                            Dim lines As Integer = If(_ValidatedRecords Is Nothing, -1, UBound(_ValidatedRecords))
                            If NumRecs > 0 Then
                                Dim ctr As Integer = 1

                                For HoldRecCtr As Integer = 1 To NumRecs
                                    lines += 1
                                    ReDim Preserve _ValidatedRecords(lines)
                                    _ValidatedRecords(lines) = Nothing
                                    ' Each result is 80 characters: SSN 1-9, flag 10, message
                                    ' 11-60. With NumRecs 3 the reads start at offsets 1, 81 and
                                    ' 161.
                                    Dim CacheData As String = Mid(strInfo, ctr, 80)

                                    With _ValidatedRecords(lines)
                                        .SSN = Mid(CacheData, 1, 9)

                                        If Mid(CacheData, 10, 1) = "Y" Then
                                            .ValidData = True
                                            .ErrorMessage = "Verified"
                                        Else
                                            ' One rejected record marks the whole request as
                                            ' failed.
                                            _BooServerError = True
                                            .ValidData = False
                                            .ErrorMessage = Mid(CacheData, 11, 50).Trim
                                        End If

                                    End With

                                    ctr += 80

                                Next
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                    'just verify data was returned from server   
                Case "03"
                    ' A job number is kept only in update mode and only when the text starts with
                    ' " #J".
                    If (Not _BooServerVerify) AndAlso Mid(strInfo, 1, 3) = " #J" Then
                        _JobNumber = strInfo.Trim
                    End If
                    _IsProcessing = False

                ' Status "04" and any unknown status show the server text, flag an error and end
                ' the wait.
                Case "04"
                    _BooServerError = True
                    MsgBox(strInfo)
                    _IsProcessing = False

                Case Else
                    _BooServerError = True
                    MsgBox(strInfo)
                    _IsProcessing = False

            End Select

        End If

    End Sub


    ''' <summary>
    ''' Shared by both requests, so it detaches every handler whichever request is pending, then
    ''' releases the wait loop.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessLoadMetadata
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessCallServerForRecords
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsProcessing = False
        Try
            ' Closing the progress display is best effort; a failure here is ignored.
            CloseProgress()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' One table entry from an FT record, keyed by the three-character FileID.
    ''' </summary>
    Private Structure FTLayout
        Dim FileID As String
        Dim Enabled As Boolean
        Dim Description As String
    End Structure

    ''' <summary>
    ''' One field definition from an FF record; all values keep their raw text, padding included.
    ''' </summary>
    Private Structure FFLayout
        Dim FileID As String
        Dim StartCol As String
        Dim ColWidth As String
        Dim DataType As String
        Dim FieldID As String
        Dim FieldDesc As String

    End Structure

    Private Structure FHLayout
        Dim FileID As String
        Dim HelpText As String
    End Structure

    ''' <summary>
    ''' Each mode maps to a format code, "001" to "003", that selects the FF records and starts the
    ''' request header.
    ''' </summary>
    Private Enum ImportMode As Integer
        Format001Mode = 0
        Format002Mode = 1
        Format003Mode = 2
    End Enum

    ''' <summary>
    ''' LineData is the text sent to the server; GridRow and ErrorMessage are not set in these
    ''' methods.
    ''' </summary>
    Private Structure UpdateLines
        Dim GridRow As Integer
        Dim LineData As String
        Dim ErrorMessage As String
    End Structure

    ''' <summary>
    ''' Year is read at characters 3-4, so it is expected as a four-digit year; District and MonthID
    ''' are zero-padded when sent.
    ''' </summary>
    Private Structure UpdateSet
        Dim LinesToUpdate() As UpdateLines
        Dim District As String
        Dim Year As String
        Dim MonthID As String
        Dim ReportTitle As String
    End Structure

    ''' <summary>
    ''' Filled from one 80-character validation result; ErrorMessage is "Verified" when ValidData is
    ''' True.
    ''' </summary>
    Private Structure ValidationData
        Dim SSN As String
        Dim ValidData As Boolean
        Dim ErrorMessage As String
    End Structure

End Class

Imports TELTANORSystem.TELTANORNetBase

Partial Public NotInheritable Class GlobalServerCalls

    Partial Public Class PayCode
        Public Property Code As String
    End Class

    ''' <summary>
    ''' A server timeout ends the call under way: both wait flags are cleared, so its wait loops end
    ''' with the result still blank.
    ''' </summary>
    Public Shared Sub HandleTimeout(ByVal sender As Object)
        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' SplitRecords of modGlobal, which leaves out blank records; with keepBlankRecords each
    ''' RecordLen piece is returned, blank or not.
    ''' </summary>
    Private Shared Function SplitRecords(ByVal RecordBuffers() As String, ByVal RecordLen As Integer, Optional ByVal keepBlankRecords As Boolean = False) As String()
        If Not keepBlankRecords Then Return modGlobal.SplitRecords(RecordBuffers, RecordLen)
        Return SplitStringIntoFixedSizeStringArray(Join(RecordBuffers, ""), RecordLen)
    End Function

#Region "RetCAMasterSTRS"
    ''' <summary>
    ''' Sends the CalSTRS retirement master of one employee (HRCART 04.25: ssn9 + 20 spaces + record).
    ''' Success is True when the server answers "03"; ErrMsg holds its text on "04".
    ''' </summary>
    Public Shared Function UpdateRetCAMasterSTRS(ByRef SearchSocket As TELTANORSocketProxy, ByVal request As UpdateRetCAMasterSTRSRequest) As UpdateRetCAMasterSTRSResult
        If _IsProcessing Or _IsSearching Then Return New UpdateRetCAMasterSTRSResult(False, "Another request is under way.", Nothing)
        _UpdateRetCAMasterSTRSResult = New UpdateRetCAMasterSTRSResult(False, "No reply from the server.", Nothing)
        _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
        _SCB.ResetRecords()
        _SCB.SuppressStatus = True
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRetCAMasterSTRS
        AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRetCAMasterSTRS
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsSearching = True

        Dim task As New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        SearchSocket.SendCommand(task, New ServerCommandInfo(task, "04", "25", "00", "N", request.ToString))

        Do While _IsSearching Or _IsProcessing
            Windows.Forms.Application.DoEvents()
        Loop
        Return _UpdateRetCAMasterSTRSResult
    End Function

    Private Shared Sub ProcessUpdateRetCAMasterSTRS(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        If MH.strCmd = "04" And MH.strOption = "25" Then
            _IsProcessing = True
            _IsSearching = False
            RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessUpdateRetCAMasterSTRS
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _UpdateRetCAMasterSTRSResult = New UpdateRetCAMasterSTRSResult(MH.strStatus = STR_03, If(MH.strStatus = STR_03, "", Trim(strInfo)), strInfo)
            _IsProcessing = False
        End If
    End Sub
#End Region

End Class

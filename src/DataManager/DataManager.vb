Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Namespace DataManager

    ''' <summary>
    ''' Runs the query set by SetServerCommand on task HRE.HRPPMN.GENERAL and returns the reply's
    ''' records, each MC.RecordSize characters long.
    ''' </summary>
    Public Class DataManager

#Region "Member Variables"
        Private _MC As MESSAGE_COMMAND
        ''' <summary>
        ''' Wait flag for ExecuteQueryCommand, which loops while it is True; ProcessQueryCommand or
        ''' HandleTimeout sets it to False to end the wait.
        ''' </summary>
        Private _IsSearching As Boolean
        Private _Records As String()
        Private _Status As String
#End Region

        ''' <summary>
        ''' The command of the last SetServerCommand.
        ''' </summary>
        Public ReadOnly Property MC() As MESSAGE_COMMAND
            Get
                Return _MC
            End Get
        End Property

        Public Sub SetServerCommand(ByVal theMC As MESSAGE_COMMAND)
            _MC = theMC
        End Sub

        ''' <summary>
        ''' True when the server answered with records (status 03); theRecords then holds them.
        ''' </summary>
        Public Function ExecuteQueryCommand(ByRef theRecords() As String) As Boolean
            theRecords = Nothing
            If _MC Is Nothing OrElse _MC.SearchSocket Is Nothing Then Return False

            ' The shared callback object is set up before sending: records are cached, earlier
            ' records are cleared, and status display is suppressed.
            EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            EntryPoint._SCB.ResetRecords()
            EntryPoint._SCB.SuppressStatus = True
            ' Both handlers are attached before the command is sent, so a quick reply or timeout
            ' is not missed.
            AddHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessQueryCommand
            AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _Records = Nothing
            _Status = ""
            _IsSearching = True

            Dim ti As New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
            _MC.SearchSocket.SendCommand(ti, New ServerCommandInfo(ti, _MC.MessageCommand, _MC.MessageOption, "00", "N", _MC.RequestBuffer.ToString))
            ' Pumping window messages lets the reply and timeout events run while this method
            ' blocks the caller.
            Do While _IsSearching
                Application.DoEvents()
            Loop
            ' Only the timeout handler is detached here, because ProcessQueryCommand has already
            ' removed the receive handler itself.
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

            ' A timeout leaves _Status as "" and so returns False. Status "03" with a Nothing
            ' first record is an empty result and also returns False.
            If _Status <> "03" OrElse _Records Is Nothing OrElse _Records(0) Is Nothing Then Return False
            theRecords = SplitRecords(_Records, _MC.RecordSize)
            Return theRecords IsNot Nothing
        End Function

        Private Sub ProcessQueryCommand(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
            ' The handler detaches itself, so a later reply on the shared callback object cannot
            ' overwrite this query's result.
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessQueryCommand
            _Status = MH.strStatus
            _Records = EntryPoint._SCB.Records
            _IsSearching = False
        End Sub

        ''' <summary>
        ''' _Status and _Records keep their reset values, so the pending query returns False.
        ''' </summary>
        Private Sub HandleTimeout(ByVal sender As Object)
            RemoveHandler EntryPoint._SCB.NotifyReceiveComplete, AddressOf ProcessQueryCommand
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _IsSearching = False
        End Sub

    End Class

End Namespace

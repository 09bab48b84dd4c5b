Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.TELTANORNetBase

' Stand-in plumbing of the RETSYS service stand-ins (RetMaster, MTransCtl, STRSTrans): sends one
' HRCART command through the socket proxy and hands the reply (status, message, records) to the
' caller's handler; a timeout or a socket error comes back as status "04".
Namespace TELTANORSystem.Databases.RETSYS

    Friend Class RetsysServerCall

        Public Delegate Sub ReplyHandler(ByVal status As String, ByVal info As String, ByVal records() As String)

        Private _CallBack As API_DLL.MySocketCallBack
        Private _OnReply As ReplyHandler
        Public Pending As Boolean

        Public Sub New(ByVal socket As TELTANORSocketProxy, ByVal cmd As String, ByVal opt As String, ByVal message As String, ByVal onReply As ReplyHandler)
            _CallBack = socket.CallBack
            _OnReply = onReply
            _CallBack.Caching = API_DLL.MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _CallBack.ResetRecords()
            AddHandler _CallBack.NotifyReceiveComplete, AddressOf Received
            AddHandler _CallBack.NotifyServerTimeout, AddressOf TimedOut
            AddHandler _CallBack.NotifyErrorInfo, AddressOf ErrorReceived
            Pending = True
            Dim task As New ServerTaskInfo(socket.TaskInfo.Task_App, "HRCART", socket.TaskInfo.Task_Task)
            socket.SendCommand(New ServerCommandInfo(task, cmd, opt, "00", "Y", message))
        End Sub

        ''' <summary>Pumps messages until the reply has been handled.</summary>
        Public Sub Wait()
            While Pending
                Application.DoEvents()
            End While
        End Sub

        ''' <summary>Stops listening; the reply, if it still comes, is dropped.</summary>
        Public Sub Cancel()
            Detach()
        End Sub

        Private Sub Detach()
            RemoveHandler _CallBack.NotifyReceiveComplete, AddressOf Received
            RemoveHandler _CallBack.NotifyServerTimeout, AddressOf TimedOut
            RemoveHandler _CallBack.NotifyErrorInfo, AddressOf ErrorReceived
            Pending = False
        End Sub

        Private Sub Received(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
            Dim recs() As String = _CallBack.Records
            Finish(MH.strStatus, strInfo, If(recs(0) Is Nothing, New String() {}, recs))
        End Sub

        Private Sub TimedOut(ByVal sender As Object)
            Finish("04", "Server timed out", New String() {})
        End Sub

        Private Sub ErrorReceived(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)
            Finish("04", "Error " & errnum & " returned from server: " & errdesc, New String() {})
        End Sub

        Private Sub Finish(ByVal status As String, ByVal info As String, ByVal records() As String)
            Detach()
            _OnReply(status, info, records)
        End Sub
    End Class
End Namespace

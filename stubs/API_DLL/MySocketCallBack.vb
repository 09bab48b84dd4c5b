' Stand-in for the framework's socket callback (API_DLL.MySocketCallBack): the TELTANORSocketProxy
' stand-in hands each reply of the stand-in server to it, and it raises the events the program waits on.
Namespace API_DLL

    Public Class MySocketCallBack

        Public Enum CACHING_MODE
            NO_CACHING = 0
            CACHE_RECORDS = 1
        End Enum

        Public Caching As CACHING_MODE = CACHING_MODE.NO_CACHING
        Public SuppressStatus As Boolean
        Public _MyLocalName As String = ""
        Public _MyConsumerFormName As String = ""
        Private _Records As New List(Of String)

        Public Event NotifyReceiveComplete(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyProcessCommand(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Public Event NotifyServerTimeout(ByVal sender As Object)
        Public Event NotifyErrorInfo(ByVal sender As Object, ByRef errnum As Integer, ByVal errdesc As String)

        ''' <summary>The records cached since ResetRecords; Records(0) is Nothing when none came.</summary>
        Public ReadOnly Property Records() As String()
            Get
                If _Records.Count = 0 Then Return New String() {Nothing}
                Return _Records.ToArray()
            End Get
        End Property

        Public Sub ResetRecords()
            _Records.Clear()
        End Sub

        ''' <summary>
        ''' Takes one message of a reply. Without caching each message raises NotifyProcessCommand;
        ''' with caching the messages before the last are kept as Records and the last one raises NotifyReceiveComplete.
        ''' </summary>
        Public Sub Deliver(ByVal sender As Object, ByVal MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal isLast As Boolean)
            Dim status As New TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus
            If Caching = CACHING_MODE.NO_CACHING Then
                RaiseEvent NotifyProcessCommand(sender, MH, strInfo, status)
                Return
            End If
            If Not isLast Then
                _Records.Add(strInfo)
            Else
                RaiseEvent NotifyReceiveComplete(sender, MH, strInfo, status)
            End If
        End Sub

        Public Sub DeliverTimeout(ByVal sender As Object)
            RaiseEvent NotifyServerTimeout(sender)
        End Sub

        Public Sub DeliverError(ByVal sender As Object, ByVal errnum As Integer, ByVal errdesc As String)
            RaiseEvent NotifyErrorInfo(sender, errnum, errdesc)
        End Sub
    End Class
End Namespace

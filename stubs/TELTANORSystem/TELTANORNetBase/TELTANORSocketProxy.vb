Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in for the framework's socket proxy. SendCommand hands the command to the stand-in HR server
' (StandIn.HRServer) in-process and delivers its reply to the callback on the UI thread after
' SendCommand has returned, as a socket reply would arrive.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORSocketProxy

        Public Structure MessageHeaderNET
            Public strTask_App As String
            Public strTask_Module As String
            Public strTask_Task As String
            Public strCmd As String
            Public strOption As String
            Public strStatus As String
            Public strRec_Size As String
            Public strNum_Recs As String
        End Structure

        Public Structure ServerRequestStatus
            Public Status As Integer
        End Structure

        Public TaskInfo As ServerTaskInfo
        Public CommandInfo As ServerCommandInfo
        Public Server As String = "localhost"
        Private _CallBack As API_DLL.MySocketCallBack
        Private _HRServer As StandIn.HRServer
        Private _Marshal As Control
        Private _Responded As Boolean

        ''' <summary>Raised with each command as it is sent; the program's call log joins it at the start.</summary>
        Public Event CommandSending(ByVal sender As TELTANORSocketProxy, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo)

        Public Sub New(ByVal callBack As API_DLL.MySocketCallBack, ByVal hrServer As StandIn.HRServer, ByVal task As ServerTaskInfo)
            _CallBack = callBack
            _HRServer = hrServer
            TaskInfo = task
            _Marshal = New Control()
            _Marshal.CreateControl()
            Dim h As IntPtr = _Marshal.Handle
        End Sub

        Public ReadOnly Property CallBack() As API_DLL.MySocketCallBack
            Get
                Return _CallBack
            End Get
        End Property

        ''' <summary>"MPE" or "QDBI": the stand-in server's setting.</summary>
        Public ReadOnly Property ServerDataType() As String
            Get
                Return _HRServer.ServerDataType
            End Get
        End Property

        Public Sub ResetServerRespondFlag(ByVal value As Boolean)
            _Responded = Not value
        End Sub

        Public Sub SendCommand(ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo)
            If task IsNot Nothing Then TaskInfo = task
            SendCommand(command)
        End Sub

        Public Sub SendCommand(ByVal command As ServerCommandInfo)
            CommandInfo = command
            Dim task As ServerTaskInfo = If(command.TaskInfo, TaskInfo)
            RaiseEvent CommandSending(Me, task, command)
            Dim replies As List(Of StandIn.HRServer.Reply) = _HRServer.Execute(task, command)
            _Marshal.BeginInvoke(New Action(Sub() DeliverReplies(task, replies)))
        End Sub

        Private Sub DeliverReplies(ByVal task As ServerTaskInfo, ByVal replies As List(Of StandIn.HRServer.Reply))
            _Responded = True
            ' Each reply starts a fresh record cache, so a command sent from a reply handler gets
            ' only its own records.
            _CallBack.ResetRecords()
            For i As Integer = 0 To replies.Count - 1
                Dim r As StandIn.HRServer.Reply = replies(i)
                Dim mh As New MessageHeaderNET
                mh.strTask_App = task.Task_App
                mh.strTask_Module = task.Task_Module
                mh.strTask_Task = task.Task_Task
                mh.strCmd = r.Cmd
                mh.strOption = r.Opt
                mh.strStatus = r.Status
                mh.strRec_Size = CStr(r.RecordSize)
                mh.strNum_Recs = CStr(r.NumberOfRecords)
                _CallBack.Deliver(Me, mh, r.Info, i = replies.Count - 1)
            Next
        End Sub
    End Class
End Namespace

' Stand-in for the framework's ServerCommandInfo: one command (Cmd, Opt, status, flag and message text).
Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Class ServerCommandInfo
        Public TaskInfo As ServerTaskInfo
        Public CMD As String
        Public OPT As String
        Public Status As String
        Public Flag As String
        Public Message As String
        Public RecordSize As Integer
        Public NumberOfRecords As Integer

        Public Sub New(ByVal task As ServerTaskInfo, ByVal cmd As String, ByVal opt As String, ByVal status As String, ByVal flag As String, ByVal message As String)
            TaskInfo = task
            Me.CMD = cmd
            Me.OPT = opt
            Me.Status = status
            Me.Flag = flag
            Me.Message = If(message, "")
            RecordSize = Me.Message.Length
            NumberOfRecords = 1
        End Sub
    End Class
End Namespace

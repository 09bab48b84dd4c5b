' Stand-in for the QSS framework's ServerCommandInfo: the TELTANOR one under the QSS name.
Namespace QSSSystem.ConstantsAndStructures.QSSDataStructures

    Public Class ServerCommandInfo
        Inherits TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo

        Public Sub New(ByVal task As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo, ByVal cmd As String, ByVal opt As String, ByVal status As String, ByVal flag As String, ByVal message As String)
            MyBase.New(task, cmd, opt, status, flag, message)
        End Sub
    End Class
End Namespace

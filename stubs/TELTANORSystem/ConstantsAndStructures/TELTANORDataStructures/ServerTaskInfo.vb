' Stand-in for the framework's ServerTaskInfo: the App.Module.Task a command is sent to.
Namespace TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

    Public Class ServerTaskInfo
        Public Task_App As String
        Public Task_Module As String
        Public Task_Task As String

        Public Sub New(ByVal app As String, ByVal moduleName As String, ByVal task As String)
            Task_App = app
            Task_Module = moduleName
            Task_Task = task
        End Sub
    End Class
End Namespace

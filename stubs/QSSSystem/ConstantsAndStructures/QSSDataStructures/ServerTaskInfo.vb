' Stand-in for the QSS framework's ServerTaskInfo: the TELTANOR one under the QSS name.
Namespace QSSSystem.ConstantsAndStructures.QSSDataStructures

    Public Class ServerTaskInfo
        Inherits TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo

        Public Sub New(ByVal app As String, ByVal moduleName As String, ByVal task As String)
            MyBase.New(app, moduleName, task)
        End Sub
    End Class
End Namespace

' Stand-in for the QSS twin of the framework's socket proxy: the TELTANOR proxy under its QSS name.
Namespace QSSSystem.QSSNetBase
    Public Class QSSSocketProxy
        Inherits TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        Public Sub New(ByVal callBack As API_DLL.MySocketCallBack, ByVal hrServer As StandIn.HRServer, ByVal task As TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo)
            MyBase.New(callBack, hrServer, task)
        End Sub
    End Class
End Namespace

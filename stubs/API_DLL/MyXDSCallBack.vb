' Stand-in for the framework's XDS callback (API_DLL.MyXDSCallBack): the program only creates one and handles none of its events.
Namespace API_DLL

    Public Class MyXDSCallBack
    End Class

End Namespace

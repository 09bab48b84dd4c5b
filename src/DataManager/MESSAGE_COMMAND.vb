Imports TELTANORSystem.TELTANORNetBase

Namespace DataManager

    ''' <summary>
    ''' One query of a DataManager: the socket, the request (its ToString is sent), the command and
    ''' option, and the size of each reply record.
    ''' </summary>
    Public Class MESSAGE_COMMAND
        Public SearchSocket As TELTANORSocketProxy
        Public RequestBuffer As Object
        Public MessageCommand As String
        Public MessageOption As String
        Public RecordSize As Integer
    End Class

End Namespace

' Stand-in for the HR server's retirement-account look-up (HRCART 03.07): the accounts (M_RET_AC records,
' ret system(2) account(2) pay code(2) class(2) description(28)) of the up to five ret systems in the
' message, all accounts when it names none.
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Namespace StandIn

    Public Class RetACCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRCART.03.07", AddressOf GetRetACs)
        End Sub

        Private Function GetRetACs(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim codes As New List(Of String)
            For i As Integer = 0 To command.Message.Length - 2 Step 2
                If command.Message.Substring(i, 2).Trim <> "" Then codes.Add(command.Message.Substring(i, 2))
            Next
            Return server.Records(command, server.Table("M_RET_AC").Where(Function(r) codes.Count = 0 OrElse codes.Contains(Left(r, 2))).ToList())
        End Function
    End Class
End Namespace

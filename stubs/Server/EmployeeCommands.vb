Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in server: the employee search (HRELSX 02.04) over the table EMPSRCH (the 297-character search
' rows), and the name-history count that ends the employee read (HRPPMN 12.01).
Namespace StandIn

    Public Class EmployeeCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRELSX.02.04", AddressOf Search)
            server.AddCommand("HRPPMN.12.01", AddressOf NameHistoryCount)
        End Sub

        ''' <summary>
        ''' The search key is type1 district2 category2 value40 termflag1 coverage1 ...: the district's
        ''' rows (" A" all districts) whose SSN, external reference, last or first name starts with the
        ''' value; term flag " " active only, "O" terminated only, "I" both.
        ''' </summary>
        Private Function Search(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim key As String = command.Message.PadRight(49)
            Dim district As String = key.Substring(1, 2)
            Dim category As String = key.Substring(3, 2)
            Dim value As String = key.Substring(5, 40).Trim
            Dim termFlag As String = key.Substring(45, 1)
            Dim rows As List(Of String) = server.Table("EMPSRCH").Where(Function(r)
                                                                           Dim field As String
                                                                           Select Case category
                                                                               Case "SS" : field = r.Substring(3, 9)
                                                                               Case "ER" : field = r.Substring(12, 6)
                                                                               Case "NM" : field = r.Substring(18, 30)
                                                                               Case Else : field = r.Substring(48, 30)
                                                                           End Select
                                                                           Dim terminated As Boolean = r.Substring(230, 1).Trim <> ""
                                                                           Return (district = " A" OrElse district = "AS" OrElse r.Substring(0, 2) = district) AndAlso
                                                                               field.StartsWith(value, StringComparison.OrdinalIgnoreCase) AndAlso
                                                                               (termFlag = "I" OrElse (termFlag = "O") = terminated)
                                                                       End Function).ToList()
            Return server.Records(command, rows)
        End Function

        ''' <summary>Four digits: how many name-history rows the employee (DI0SSN key) has.</summary>
        Private Function NameHistoryCount(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Return server.Records(command, New List(Of String) From {server.Find("D_EMP_NAME_HIST", Left(command.Message, 12)).Count.ToString("0000")})
        End Function
    End Class
End Namespace

Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in server: the user's employee lists (HRELSX 03.05 headers, 03.06 employees of a list,
' 03.07 add/replace/update/delete a list) and the employees of DI0SSN keys (HRELSX 03.04), over the
' tables EMPLISTS (district3 user10 + the 80-character list header), EMPLISTMEMBERS (district3
' list file8 + district3 SSN9) and the employee search rows of EMPSRCH.
Namespace StandIn

    Public Class EmployeeListCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            server.AddCommand("HRELSX.03.04", AddressOf EmployeesOfKeys)
            server.AddCommand("HRELSX.03.05", AddressOf Lists)
            server.AddCommand("HRELSX.03.06", AddressOf EmployeesInList)
            server.AddCommand("HRELSX.03.07", AddressOf UpdateList)
        End Sub

        ''' <summary>The EMPSRCH row of a district (2 or 3 digits) and an SSN or external reference.</summary>
        Private Function Employee(ByVal server As HRServer, ByVal district As String, ByVal id As String) As String
            Return server.Table("EMPSRCH").FirstOrDefault(Function(r) r.Substring(0, 2) = Right(district, 2) AndAlso
                                                                     (r.Substring(3, 9) = id OrElse r.Substring(12, 6).Trim = id))
        End Function

        ''' <summary>yyyy4 type2 count4 fields2 + field IDs (6 each) + keys district2 "0" ID9: the employees found, in key order.</summary>
        Private Function EmployeesOfKeys(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim keys As String = msg.Substring(12 + 6 * CInt(msg.Substring(10, 2)))
            Dim rows As New List(Of String)
            For i As Integer = 0 To CInt(msg.Substring(6, 4)) - 1
                Dim key As String = Mid(keys, i * 12 + 1, 12)
                Dim row As String = Employee(server, key.Substring(0, 2), key.Substring(3).Trim)
                If row IsNot Nothing AndAlso Not rows.Contains(row) Then rows.Add(row)
            Next
            Return server.Records(command, rows)
        End Function

        Private Function Lists(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Return server.Records(command, server.Find("EMPLISTS", Left(command.Message, 13)).Select(Function(r) r.Substring(13)).ToList())
        End Function

        Private Function EmployeesInList(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim members As List(Of String) = server.Table("EMPLISTMEMBERS").Where(Function(r) r.StartsWith(command.Message.PadRight(11).Substring(0, 11))).ToList()
            Return server.Records(command, members.Select(Function(m) Employee(server, m.Substring(11, 3), m.Substring(14, 9))).Where(Function(r) r IsNot Nothing).ToList())
        End Function

        ''' <summary>Header (district mode listID desc) and list file of the last message of 500 IDs: the next message with that header goes on with it.</summary>
        Private _Continued As String

        ''' <summary>
        ''' district3 mode1 listID6 desc30 count3 rfu50 + count DISSN12 (500 a message): A makes a list "*nnnnn" for the
        ''' signed-on user (reply "*nnnnn"), R replaces its name and employees, U adds employees, D deletes it.
        ''' </summary>
        Private Function UpdateList(ByVal server As HRServer, ByVal task As ServerTaskInfo, ByVal command As ServerCommandInfo) As List(Of HRServer.Reply)
            Dim msg As String = command.Message
            Dim district As String = msg.Substring(0, 3)
            Dim mode As String = msg.Substring(3, 1)
            Dim listFile As String = msg.Substring(4, 6).PadRight(8)
            Dim lists As List(Of String) = server.Table("EMPLISTS")
            If _Continued IsNot Nothing AndAlso _Continued.StartsWith(msg.Substring(0, 40)) Then
                mode = "U"
                listFile = _Continued.Substring(40)
            End If
            If mode = "A" Then
                listFile = ("*" & (lists.Where(Function(r) r.Substring(13, 1) = "*").Select(Function(r) CInt(r.Substring(14, 5))).DefaultIfEmpty(0).Max + 1).ToString("00000")).PadRight(8)
            End If
            Dim i As Integer = lists.FindIndex(Function(r) r.Substring(0, 3) = district AndAlso r.Substring(13, 8) = listFile)
            If mode <> "A" AndAlso (i < 0 OrElse listFile.Substring(0, 1) <> "*") Then Return server.Done(command, "04", "Employee list " & listFile.Trim & " not found")
            If mode <> "U" Then server.Table("EMPLISTMEMBERS").RemoveAll(Function(r) r.StartsWith(district & listFile))
            If mode = "D" Then
                lists.RemoveAt(i)
            Else
                For n As Integer = 0 To CInt(msg.Substring(40, 3)) - 1
                    server.Table("EMPLISTMEMBERS").Add(district & listFile & Mid(msg, 94 + n * 12, 12))
                Next
                Dim count As Integer = server.Table("EMPLISTMEMBERS").Where(Function(r) r.StartsWith(district & listFile)).Count
                Dim created As String = If(i < 0, Now.ToString("yyyyMMddHHmmss00"), lists(i).Substring(61, 16))
                Dim user As String = If(i < 0, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName.PadRight(10), lists(i).Substring(3, 10))
                Dim row As String = district & user & listFile & Space(8) & msg.Substring(10, 30) & "02" & created & count.ToString("000000000") & Space(7)
                If i < 0 Then lists.Add(row) Else lists(i) = row
            End If
            _Continued = If(msg.Substring(40, 3) = "500" AndAlso mode <> "D", msg.Substring(0, 40) & listFile, Nothing)
            server.SaveTable("EMPLISTS")
            server.SaveTable("EMPLISTMEMBERS")
            Return server.Done(command, "03", listFile.Trim)
        End Function
    End Class
End Namespace

Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

' Stand-in for the HR server's PERS service-credit master-file updates (HRCART 04.19 to 04.22): the
' key of the request header (district as 3 digits, as the requests send it) is the key of the record stored.
Namespace StandIn

    Public Class SCMasterfileCommands
        Implements IServerCommands

        Public Sub Register(ByVal server As HRServer) Implements IServerCommands.Register
            AddStore(server, "HRCART.04.19", "M_PERS_SC_TYPE", 4, 24)
            AddStore(server, "HRCART.04.21", "M_PERS_SC_CAT", 4, 24)
            AddStore(server, "HRCART.04.20", "D_PERS_SC_USE_TY", 7, 27)
            AddStore(server, "HRCART.04.22", "D_PERS_SC_MAP", 15, 35)
        End Sub

        Private Shared Sub AddStore(ByVal server As HRServer, ByVal command As String, ByVal table As String, ByVal keyLength As Integer, ByVal headerLength As Integer)
            server.AddCommand(command, Function(s, t, c)
                                           If Mid(c.Message, headerLength + 1).Trim = "" Then Return s.Done(c, "04", "No record sent")
                                           s.Store(table, Left(c.Message, keyLength) & Mid(c.Message, headerLength + keyLength + 1), keyLength)
                                           Return s.Done(c, "03", "")
                                       End Function)
        End Sub
    End Class
End Namespace

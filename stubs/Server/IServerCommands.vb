' Stand-in server: a class of stubs/Server that answers commands of its own kind implements this, and
' HRServer registers every such class when it starts (ServerHandlers.Register).
Namespace StandIn

    Public Interface IServerCommands
        Sub Register(ByVal server As HRServer)
    End Interface

    Public Module ServerHandlers
        Public Sub Register(ByVal server As HRServer)
            For Each t As Type In GetType(HRServer).Assembly.GetTypes()
                If GetType(IServerCommands).IsAssignableFrom(t) AndAlso Not t.IsInterface AndAlso Not t.IsAbstract Then
                    CType(Activator.CreateInstance(t), IServerCommands).Register(server)
                End If
            Next
        End Sub
    End Module
End Namespace

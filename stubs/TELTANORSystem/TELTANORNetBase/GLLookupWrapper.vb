' Stand-in for the framework's link to the GL account lookup screen, a separate program that cannot be
' had: the lookup asks for the account in an input box, and the chosen account is then returned.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class GLLookupWrapper
        Public Shared DontReturnAcct As Boolean
        Public Shared SessionID As String
        Public Shared UserDI As String
        Public Shared UserYR As String
        Public Shared UserSite As String
        Public Shared DATAName As String

        ''' <summary>The account chosen by the last lookup ("" while none).</summary>
        Public Shared AccountReturned As String = ""

        ''' <summary>Readies a lookup; 0 when the lookup screen is free.</summary>
        Public Shared Function InitLookup() As Integer
            AccountReturned = ""
            Return 0
        End Function

        ''' <summary>Asks for the account, starting from account; cancelling keeps account.</summary>
        Public Shared Sub ShowLookUp(ByVal account As String)
            Dim chosen As String = InputBox("GL account (district " & UserDI & ", year " & UserYR & "):", "GL Account Lookup", account)
            AccountReturned = If(chosen = "", account, chosen)
        End Sub
    End Class
End Namespace

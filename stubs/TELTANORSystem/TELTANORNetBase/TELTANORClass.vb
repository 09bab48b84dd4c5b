Imports System.Configuration

' Stand-in for the framework's sign-in: the logon values (district, year, site, user, web API address)
' come from the program's App.config instead of a sign-in server.
Namespace TELTANORSystem.TELTANORNetBase

    Public Module TELTANORClass
        Public UserDiNo As String = Setting("UserDiNo", "1")
        Public UserYear As String = Setting("UserYear", "")
        Public UserSite As String = Setting("UserSite", "")
        Public UserDiName As String = Setting("UserDiName", "")
        Public UserName As String = Setting("UserName", "")
        Public SessionID As String = Setting("SessionID", "")
        Public WEBAPIURL As String = Setting("WEBAPIURL", "")

        ''' <summary>The signed-in user's security records by name (filled at the start from the server).</summary>
        Public UserSecurity As New Dictionary(Of String, String)

        ''' <summary>length characters from position start of the user's security record name ("" when none).</summary>
        Public Function ProcessRequestForUSERSEC(ByVal name As String, ByVal start As Integer, ByVal length As Integer) As String
            Return If(UserSecurity.ContainsKey(name), Mid(UserSecurity(name), start, length), "")
        End Function

        Public Function Setting(ByVal name As String, ByVal defaultValue As String) As String
            Dim v As String = ConfigurationManager.AppSettings(name)
            Return If(v Is Nothing, defaultValue, v)
        End Function
    End Module
End Namespace

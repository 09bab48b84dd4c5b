Imports System.Configuration

' Stand-in for the framework's sign-in: the logon values (district, year, site, user, web API address)
' come from the program's App.config instead of a sign-in server.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORClass
        Public Shared UserDiNo As String = Setting("UserDiNo", "1")
        Public Shared UserYear As String = Setting("UserYear", "")
        Public Shared UserSite As String = Setting("UserSite", "")
        Public Shared UserDiName As String = Setting("UserDiName", "")
        Public Shared UserName As String = Setting("UserName", "")
        Public Shared SessionID As String = Setting("SessionID", "")
        Public Shared WEBAPIURL As String = Setting("WEBAPIURL", "")

        Public Shared Function Setting(ByVal name As String, ByVal defaultValue As String) As String
            Dim v As String = ConfigurationManager.AppSettings(name)
            Return If(v Is Nothing, defaultValue, v)
        End Function
    End Class
End Namespace

' Stand-in for the QSS framework's reporting-period control service: the TELTANOR one under the QSS name.
Namespace QSSSystem.Databases.RETSYS

    Public Class MTransCtl
        Inherits TELTANORSystem.Databases.RETSYS.MTransCtl
    End Class
End Namespace

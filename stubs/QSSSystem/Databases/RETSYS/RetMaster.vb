' Stand-in for the QSS framework's retirement-master service: the TELTANOR one under the QSS name.
Namespace QSSSystem.Databases.RETSYS

    Public Class RetMaster
        Inherits TELTANORSystem.Databases.RETSYS.RetMaster
    End Class
End Namespace

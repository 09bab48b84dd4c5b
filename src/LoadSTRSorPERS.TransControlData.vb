' Wraps one M_TRANS_CTL record, built with the "New" argument whenever the parameterized
' constructor runs.
Partial Public Class LoadSTRSorPERS

    Public Structure LoadSTRSorPERSData
        Public LoadSTRSorPERS As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
        Public Sub New(ByVal dummy As String)
            LoadSTRSorPERS = New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL("New")
        End Sub
    End Structure

End Class
